' Keeps a most-recent-files list of book paths, holding each path both in this ArrayList and as an
' AppMenuFileLabel in container, whose Tag is the path and whose Checked state pins it.
' InsertElement drives every update: it drops any existing entry for the same path, makes room by
' evicting an unpinned label or the placeholder label, inserts the path at index 0, adds a
' matching label and then renumbers the captions. Clicking a label opens that book through the
' main form.
Imports System.IO
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraEditors

Partial Public Class FrmMain
    Inherits RibbonForm

    Partial Private Class MRUArrayList
        Inherits ArrayList

        Public Sub InsertElement(ByVal value As Object)

            Dim parts As String()
            Dim filePath As String
            Dim check As Boolean
            ' value is a path optionally followed by a comma and a pin flag; "D:\b.book,True"
            ' gives filePath "D:\b.book" and check True, and "true" matches in any letter case.
            parts = value.ToString().Split(","c)
            filePath = parts(0)
            check = False
            If parts.Length > 1 Then
                check = parts(1).ToLower().Equals("true")
            End If

            'Verify if the path already exist
            For Each ctrl As AppMenuFileLabel In container.Controls
                ' Matching an existing path drops that entry so the book is re-added as the
                ' newest, keeping its pin. Exit For is needed because disposing the label changes the collection
                ' being looped over.
                If ctrl.Tag.Replace("\", "/").Equals(filePath.Replace("\", "/")) Then
                    check = check Or ctrl.Checked
                    Me.Remove(ctrl.Tag)
                    RemoveHandler ctrl.LabelClick, AddressOf OnLabelClick
                    ctrl.Dispose()
                    Exit For
                End If
            Next

            Dim canProceed As Boolean = True

            'If the arraylist is full is necessary to remove the last elements
            If Me.Count >= maxRecentFiles Then
                ' When every label is pinned, RemoveLastElement returns False and the new path is
                ' not added at all.
                canProceed = RemoveLastElement()
            End If

            ' A count of one may be just the placeholder entry; RemoveFirstElement disposes the
            ' first label only if its text is "No Recent Books".
            If Me.Count = 1 Then
                canProceed = RemoveFirstElement()
            End If

            If canProceed Then
                'Add new element
                Me.Insert(0, filePath)

                Dim element As New AppMenuFileLabel()
                container.Controls.Add(element)
                element.Tag = filePath
                element.Text = Path.GetFileName(filePath)
                element.Checked = check
                element.AutoHeight = True
                element.Dock = DockStyle.Top
                element.Image = imgUncheked
                element.SelectedImage = imgChecked
                AddHandler element.LabelClick, AddressOf OnLabelClick

                SetElementsRange()
            End If

        End Sub

        Public Function RemoveLastElement() As Boolean

            ' Scans labels in container order and evicts the first unpinned one, removing its path
            ' from the list too so the list and the labels stay in step.
            For i As Integer = 0 To container.Controls.Count - 1
                Dim item As AppMenuFileLabel = TryCast(container.Controls(i), AppMenuFileLabel)

                If Not item.Checked Then
                    Me.Remove(item.Tag)
                    RemoveHandler item.LabelClick, AddressOf OnLabelClick
                    item.Dispose()
                    Return True
                End If
            Next

            Return False

        End Function

        Public Function RemoveFirstElement() As Boolean

            Dim index As Integer = 0

            Dim item As AppMenuFileLabel = TryCast(container.Controls(index), AppMenuFileLabel)

            If item.Text = "No Recent Books" Then
                Me.Remove(item.Tag)
                RemoveHandler item.LabelClick, AddressOf OnLabelClick
                item.Dispose()
                Return True
            End If

            Return True

        End Function

        Private Sub SetElementsRange()

            Dim cont As Integer = 0
            For Each element As AppMenuFileLabel In container.Controls
                ' Captions count down in container order, so three labels read &3, &2 and &1.
                element.Caption = String.Format("&{0}", (container.Controls.Count - cont))
                cont += 1

            Next
        End Sub

        Public Function GetLabelChecked(ByVal name As String) As Boolean
            For Each element As AppMenuFileLabel In container.Controls
                ' Compares Tag exactly, without the slash normalization that InsertElement uses,
                ' so "a\b" and "a/b" do not match here.
                If element.Tag.Equals(name) Then
                    Return element.Checked
                End If
            Next
            Return False
        End Function

        'this is event of running book files
        Private Sub OnLabelClick(ByVal sender As Object, ByVal e As EventArgs) Handles Me.LabelClicked
            ' The placeholder label does nothing; any other click hides the application menu,
            ' opens the book, focuses XtraTabFlash, calls Generate_Code with "ALL" and clears
            ' Bookhaschanges.
            If sender.tag.ToString() <> "No Recent Books" Then
                My.Forms.FrmMain.ApplicationMenu1.HidePopup()

                My.Forms.FrmMain.OpenBook(sender.tag.ToString(), False)

                My.Forms.FrmMain.XtraTabFlash.Focus()
                My.Forms.FrmMain.Generate_Code("ALL")
                Bookhaschanges = False

            End If

        End Sub

    End Class

End Class
