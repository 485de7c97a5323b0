' Fills the form's ribbon galleries (fonts, gradient swatches, toolbar skins, background pictures
' and animations) and responds to picks in them. Each pick updates form-level state such as
' SkinName, TileImage, Tiled and ToolBarHeight, then calls Generate_Code. The Init routines read
' folders under the application's startup path and build gallery items whose Tag carries what a
' click or paint needs: a Font, a gradient number, a .skn file name or an image path. Custom-draw
' handlers paint font previews and gradient swatches from those tags and from
' Public1.Achtergrondkleur. Chosen toolbars and backgrounds are copied into the book under
' BookFilePath before Generate_Code runs.
Imports System.ComponentModel
Imports System.IO
Imports DevExpress.Utils
Imports DevExpress.XtraEditors
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraNavBar
Imports DevExpress.XtraBars
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraBars.Ribbon.ViewInfo
Imports DevExpress.XtraRichTextEdit
Imports System.Drawing.Drawing2D
Imports Ionic.Zip
Imports System.Text.RegularExpressions

Imports Elegant.Ui

Partial Public Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm


#Region "Styles"

    ''' <summary>
    ''' Paints a font item. The description uses the gallery's normal appearance, while the caption
    ''' uses the Font stored in the item's Tag, so each entry previews its own typeface. Setting
    ''' Handled stops the gallery from drawing the text again over it.
    ''' </summary>
    Private Sub gddFont_Gallery_CustomDrawItemText(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemCustomDrawEventArgs) Handles gddFont.CustomDrawItemText
        Dim ivi As GalleryItemViewInfo = TryCast(e.ItemInfo, GalleryItemViewInfo)
        ivi.PaintAppearance.ItemDescription.DrawString(e.Cache, e.Item.Description, ivi.DescriptionBounds)
        ' The appearance is cloned so that changing Font affects only this copy, not the caption
        ' appearance shared by the other items.
        Dim appearance As AppearanceObject = TryCast(ivi.PaintAppearance.ItemCaption.Clone(), AppearanceObject)
        ' DirectCast requires Tag to hold a Font; any other Tag value throws here.
        appearance.Font = DirectCast(e.Item.Tag, Font)
        e.Cache.Graphics.DrawString(e.Item.Caption, appearance.Font, appearance.GetForeBrush(e.Cache), ivi.CaptionBounds)
        e.Handled = True
    End Sub

    Private Sub InitFontGallery()

        ' InitFont is given the first group of this drop-down gallery and the first group of
        ' RGBiFont's gallery in one call.
        InitFont(gddFont.Gallery.Groups(0), RGBiFont.Gallery.Groups(0))

    End Sub


#End Region


#Region "Gradients"

    ''' <summary>
    ''' Builds the gradient swatches. Each item's Tag is the style number read by
    ''' GalleryGradients_CustomDrawItemImage. Group 0 holds only item 1 (a plain background colour).
    ''' Group 1 holds 2–11, drawn against white, and group 2 holds 12–21, the same ten styles drawn
    ''' against black. The gallery must already have three groups. BeginUpdate and EndUpdate batch
    ''' the adds into one layout pass.
    ''' </summary>
    Private Sub InitGradientGallery()
        GalleryGradients.BeginUpdate()
        Dim itm1 As New DevExpress.XtraBars.Ribbon.GalleryItem
        ' This Tag is the string "1" rather than an integer; the draw handler's numeric
        ' comparisons still treat it as 1.
        itm1.Tag = "1"
        GalleryGradients.Gallery.Groups(0).Items.Add(itm1)
        For i As Integer = 2 To 11
            Dim itm As New DevExpress.XtraBars.Ribbon.GalleryItem
            itm.Tag = i
            GalleryGradients.Gallery.Groups(1).Items.Add(itm)
        Next
        For i As Integer = 12 To 21
            Dim itm As New DevExpress.XtraBars.Ribbon.GalleryItem
            itm.Tag = i
            GalleryGradients.Gallery.Groups(2).Items.Add(itm)
        Next
        GalleryGradients.EndUpdate()
    End Sub

    ''' <summary>
    ''' Draws each swatch in place of an image, blending the book's background colour with white or
    ''' black according to the item's Tag.
    ''' </summary>
    Private Sub GalleryGradients_CustomDrawItemImage(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemCustomDrawEventArgs) Handles GalleryGradients.CustomDrawItemImage
        Dim path As Drawing2D.GraphicsPath
        Dim brush As Drawing2D.PathGradientBrush
        Dim linarGrBr As Drawing2D.LinearGradientBrush
        Dim c2 As Color
        Dim rec As Rectangle

        Dim bg_color As System.Drawing.Color

        ' The colour is read on every paint, so the swatches follow the current value of
        ' Public1.Achtergrondkleur.
        bg_color = System.Drawing.ColorTranslator.FromHtml("&h" + Public1.Achtergrondkleur)

        c2 = Color.White
        ' Tags above 11 use black as the second colour, and all others use white. As a result, tag
        ' n and tag n+10 draw the same pattern in the two groups.
        If e.Item.Tag > 11 Then
            c2 = Color.Black
        End If

        ' Tag 1 is a flat fill in the background colour with a border and no gradient.
        If e.Item.Tag = 1 Then
            Dim col As Color = bg_color
            Using br As Brush = New SolidBrush(col)
                e.Cache.FillRectangle(br, e.Bounds)
            End Using

            e.Cache.DrawRectangle(Pens.Black, e.Bounds)
            e.Handled = True
            Exit Sub
        End If

        ' The ellipse path is used only by the radial styles (10, 11, 20 and 21); the linear
        ' styles fill the whole bounds.
        path = New Drawing2D.GraphicsPath
        path.AddEllipse(e.Bounds)
        rec = e.Bounds
        ' Each linear case chooses a direction and which colour comes first. For example, tag 14
        ' has c2 = black and Horizontal mode, so the swatch runs from black on the left to the
        ' background colour on the right.
        Select Case e.Item.Tag
            Case 2, 12
                linarGrBr = New LinearGradientBrush(rec, c2, bg_color, Drawing2D.LinearGradientMode.Vertical)
                e.Cache.FillRectangle(linarGrBr, rec)
                e.Cache.DrawRectangle(Pens.Black, e.Bounds)
                e.Handled = True
            Case 3, 13
                linarGrBr = New LinearGradientBrush(rec, bg_color, c2, Drawing2D.LinearGradientMode.Vertical)
                e.Cache.FillRectangle(linarGrBr, rec)
                e.Cache.DrawRectangle(Pens.Black, e.Bounds)
                e.Handled = True
            Case 4, 14
                linarGrBr = New LinearGradientBrush(rec, c2, bg_color, Drawing2D.LinearGradientMode.Horizontal)
                e.Cache.FillRectangle(linarGrBr, rec)
                e.Cache.DrawRectangle(Pens.Black, e.Bounds)
                e.Handled = True
            Case 5, 15
                linarGrBr = New LinearGradientBrush(rec, bg_color, c2, Drawing2D.LinearGradientMode.Horizontal)
                e.Cache.FillRectangle(linarGrBr, rec)
                e.Cache.DrawRectangle(Pens.Black, e.Bounds)
                e.Handled = True
            Case 6, 16
                linarGrBr = New LinearGradientBrush(rec, c2, bg_color, Drawing2D.LinearGradientMode.ForwardDiagonal)
                e.Cache.FillRectangle(linarGrBr, rec)
                e.Cache.DrawRectangle(Pens.Black, e.Bounds)
                e.Handled = True
            Case 7, 17
                linarGrBr = New LinearGradientBrush(rec, c2, bg_color, Drawing2D.LinearGradientMode.BackwardDiagonal)
                e.Cache.FillRectangle(linarGrBr, rec)
                e.Cache.DrawRectangle(Pens.Black, e.Bounds)
                e.Handled = True
            Case 8, 18
                linarGrBr = New LinearGradientBrush(rec, bg_color, c2, Drawing2D.LinearGradientMode.BackwardDiagonal)
                e.Cache.FillRectangle(linarGrBr, rec)
                e.Cache.DrawRectangle(Pens.Black, e.Bounds)
                e.Handled = True
            Case 9, 19
                linarGrBr = New LinearGradientBrush(rec, bg_color, c2, Drawing2D.LinearGradientMode.ForwardDiagonal)
                e.Cache.FillRectangle(linarGrBr, rec)
                e.Cache.DrawRectangle(Pens.Black, e.Bounds)
                e.Handled = True
            Case 9, 19
                linarGrBr = New LinearGradientBrush(rec, bg_color, c2, Drawing2D.LinearGradientMode.Vertical)
                e.Cache.FillRectangle(linarGrBr, rec)
                e.Cache.DrawRectangle(Pens.Black, e.Bounds)
                e.Handled = True
            Case 10, 20
                ' Radial style: c2 at the ellipse edge and the background colour at its centre.
                brush = New Drawing2D.PathGradientBrush(path)
                brush.WrapMode = Drawing2D.WrapMode.Tile
                brush.SurroundColors = New Color() {c2}
                brush.CenterColor = bg_color
                ' The rectangle is filled with c2 first, so the corners outside the ellipse match
                ' the edge colour.
                e.Cache.FillRectangle(c2, e.Bounds)
                e.Cache.FillRectangle(brush, e.Bounds)
                e.Cache.DrawRectangle(Pens.Black, e.Bounds)
                e.Handled = True
            Case 11, 21
                ' This is the reverse of 10/20: the background colour sits at the edge and in the
                ' corners, and c2 at the centre.
                brush = New Drawing2D.PathGradientBrush(path)
                brush.WrapMode = Drawing2D.WrapMode.Tile
                brush.SurroundColors = New Color() {bg_color}
                brush.CenterColor = c2
                e.Cache.FillRectangle(bg_color, e.Bounds)
                e.Cache.FillRectangle(brush, e.Bounds)
                e.Cache.DrawRectangle(Pens.Black, e.Bounds)
                e.Handled = True
            Case Else
                linarGrBr = New LinearGradientBrush(rec, c2, bg_color, Drawing2D.LinearGradientMode.BackwardDiagonal)
                e.Cache.FillRectangle(linarGrBr, rec)
                e.Cache.DrawRectangle(Pens.Black, e.Bounds)
                e.Handled = True
        End Select
        ' These are GDI+ objects. Only the brush created by the chosen case is non-Nothing.
        path.Dispose()
        If linarGrBr IsNot Nothing Then linarGrBr.Dispose()
        If brush IsNot Nothing Then brush.Dispose()

    End Sub

#End Region

#Region "RibbonToolbars"

    ''' <summary>
    ''' Lists each .png in the skins folder as a toolbar choice. The picture serves as the preview,
    ''' and the Tag is the same base name with .skn, the archive that a click extracts. For example,
    ''' skins\Blue.png gives the caption "Blue" and the Tag "Blue.skn".
    ''' </summary>
    Private Sub InitToolbarGallery()

        RibbonControl.ForceInitialize()
        GalleryCurrentToolbar.Gallery.Groups.Gallery.ShowGroupCaption = False

        ' SkinPath is a form-level field. GalleryCurrentToolbar_Gallery_ItemClick builds its
        ' archive and .xml paths from it, so this must run before any click.
        SkinPath = Application.StartupPath & "\skins"

        For Each fileName As String In Directory.GetFiles(SkinPath, "*.png")

            Dim gItem As Ribbon.GalleryItem

            gItem = New Ribbon.GalleryItem

            Dim img As Image = Image.FromFile(fileName.Replace("\", "/"))

            gItem.Tag = Path.GetFileNameWithoutExtension(fileName) + ".skn"
            gItem.Image = img
            gItem.Caption = Path.GetFileNameWithoutExtension(fileName)
            gItem.Hint = Path.GetFileNameWithoutExtension(fileName)

            GalleryCurrentToolbar.Gallery.Groups(0).Items.Add(gItem)

        Next

    End Sub

    Private Sub btnRemoveToolbar_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles btnRemoveToolbar.ItemClick
        RemoveToolbarFromBook()
    End Sub

    ''' <summary>
    ''' Deletes the book's extracted skin folder, clears SkinName and regenerates the XML. A failed
    ''' delete is ignored, so SkinName is cleared even if the files remain.
    ''' </summary>
    Private Sub RemoveToolbarFromBook()

        If Directory.Exists(BookFilePath & "resources\skin") Then
            Try
                My.Computer.FileSystem.DeleteDirectory(BookFilePath & "resources\skin", FileIO.DeleteDirectoryOption.DeleteAllContents)
            Catch
            End Try
        End If

        SkinName = Nothing

        Generate_Code("XML")

    End Sub

    ''' <summary>
    ''' Applies a toolbar by setting SkinName, replacing resources\skin with the contents of the
    ''' chosen .skn archive, reading the toolbar height and regenerating the XML. The old folder is
    ''' deleted before extraction so that no files from the previous skin stay mixed with the new
    ''' one.
    ''' </summary>
    Private Sub GalleryCurrentToolbar_Gallery_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles GalleryCurrentToolbar.ItemClick

        SkinName = CStr(e.Item.Tag)

        If Directory.Exists(BookFilePath & "resources\skin") Then
            Try
                My.Computer.FileSystem.DeleteDirectory(BookFilePath & "resources\skin", FileIO.DeleteDirectoryOption.DeleteAllContents)
            Catch
            End Try
        End If

        Try
            Directory.CreateDirectory(BookFilePath & "resources\skin")
        Catch
            MsgBox("Error creating directory: " & BookFilePath & "resources\skin")
            Exit Sub
        End Try

        Try
            ' The .skn file is opened as a zip archive. Every entry is extracted into the skin
            ' folder, overwriting existing files, and encrypted entries are read with a password.
            Using zip As ZipFile = New ZipFile(SkinPath & "\" & SkinName)
                For Each ze As ZipEntry In zip
                    If (ze.UsesEncryption) Then
                        ze.ExtractWithPassword(BookFilePath & "resources\skin", ExtractExistingFileAction.OverwriteSilently, "YOUR_SKIN_PASSWORD")
                    Else
                        ze.Extract(BookFilePath & "resources\skin", ExtractExistingFileAction.OverwriteSilently)
                    End If
                Next
            End Using
            ' A .xml with the same base name beside the .skn supplies Height; for example,
            ' Blue.skn uses skins\Blue.xml. Without that file the height is 90. If Height is not
            ' numeric, CInt throws and control passes to the Catch below.
            If (File.Exists(SkinPath & "\" & Path.GetFileNameWithoutExtension(SkinName) & ".xml")) Then
                BookProperties = New Settings(SkinPath & "\" & (Path.GetFileNameWithoutExtension(SkinName) & ".xml"))
                ToolBarHeight = CInt(BookProperties.Items("Height"))
            Else
                ToolBarHeight = 90
            End If
        Catch ex As Exception
            ' The old skin is already gone, so the book is left without a toolbar.
            MsgBox("Error while loading the toolbar: " & SkinName & vbCrLf & ex.Message)
            RemoveToolbarFromBook()
            Exit Sub
        End Try

        ' Scrolls the gallery so that the chosen toolbar is in view.
        GalleryCurrentToolbar.Gallery.MakeVisible(e.Item)

        Generate_Code("XML")

    End Sub

    ''' <summary>
    ''' Checks the toolbar item whose Tag (the .skn name) is the book's SkinName and unchecks the
    ''' others, so the gallery shows which toolbar the opened book uses.
    ''' </summary>
    Private Sub SetActiveToolbar()

        For Each gi As Ribbon.GalleryItem In GalleryCurrentToolbar.Gallery.Groups(0).Items
            ' After RemoveToolbarFromBook, SkinName is Nothing, which VB compares as an empty
            ' string. Since every Tag ends in .skn, no item is then checked.
            gi.Checked = (CStr(gi.Tag) = SkinName)
        Next

    End Sub

#End Region


#Region "RibbonBackImage"

    ''' <summary>
    ''' Builds the background gallery from the pictures folder. WorkWithDirectory_Background returns
    ''' the index of the empty group it appended last, and that group is removed here. The gallery
    ''' must start with at least one group.
    ''' </summary>
    Private Sub InitBackImageGallery()

        RibbonControl.ForceInitialize()

        Dim pos As Integer
        Dim rootDir As String = Application.StartupPath & "\pictures\"
        Dim aDir As New DirectoryInfo(rootDir)

        pos = WorkWithDirectory_Background(aDir, 0)

        GalleryImageBack.Gallery.Groups.Remove(GalleryImageBack.Gallery.Groups(pos))

    End Sub

    ''' <summary>
    ''' Fills the group at GroupNr with aDir's files and captions that group. Each subfolder then
    ''' fills the group at the current index and appends a new empty group for the next one. For
    ''' example, with a root holding files and subfolders A and B, the root's and A's files end up
    ''' in group 0 captioned "A", B's files go to group 1, and the function returns 2, the index of
    ''' the empty group.
    ''' </summary>
    Private Function WorkWithDirectory_Background(ByVal aDir As DirectoryInfo, ByVal GroupNr As Integer) As Integer
        Dim dir As DirectoryInfo
        Dim grp As GalleryItemGroup

        ' Work with the Active files
        WorkWithFilesInBackgroundDir(aDir, GroupNr)

        GalleryImageBack.Gallery.Groups(GroupNr).Caption = aDir.Name

        ' Now, process each directory
        For Each dir In aDir.GetDirectories
            ' Folders named Original hold the full-size copies that item Tags point to, so they
            ' are not listed as groups.
            If Path.GetFileNameWithoutExtension(dir.FullName) <> "Original" Then
                grp = New GalleryItemGroup
                grp.Caption = dir.Name
                WorkWithDirectory_Background(dir, GroupNr)
                GalleryImageBack.Gallery.Groups.Add(grp)
                GroupNr = GroupNr + 1
            End If
        Next

        ' Return the New Group#
        Return GroupNr

    End Function

    ''' <summary>
    ''' Adds one item per image file in aDir to the group at GroupNr. Thumbs.db and files that
    ''' Image.FromFile cannot load are skipped.
    ''' </summary>
    Private Sub WorkWithFilesInBackgroundDir(ByVal aDir As DirectoryInfo, _
      ByVal GroupNr As Integer)
        Dim file As FileInfo
        Dim err As Boolean = False
        Dim img As Image
        Dim synError As Exception
        Dim gItem As Ribbon.GalleryItem

        For Each file In aDir.GetFiles

            If file.Name <> "Thumbs.db" Then
                err = False
                Try
                    img = Image.FromFile(file.FullName.Replace("\", "/"))
                Catch synError
                    img = Nothing
                    err = True
                End Try

                If err = False Then
                    gItem = New Ribbon.GalleryItem
                    ' The thumbnail is shown, but the Tag points to the file of the same name in
                    ' the Original subfolder under Pictures\<folder name>.
                    gItem.Tag = Application.StartupPath & "\Pictures\" & aDir.Name & "\Original\" & file.Name
                    gItem.Image = img
                    gItem.HoverImage = img
                    GalleryImageBack.Gallery.Groups(GroupNr).Items.Add(gItem)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Applies a picked background. Generate_Code("ALL") runs first. The picture is then copied
    ''' into the book as resources\backimage plus its extension, TileImage is pointed at the copy,
    ''' and the XML is regenerated.
    ''' </summary>
    Private Sub GalleryImageBack_Gallery_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles GalleryImageBack.GalleryItemClick

        Generate_Code("ALL")
        Dim synError As Exception

        GalleryImageBack.Gallery.MakeVisible(e.Item)

        TileImage = CStr(e.Item.Tag)

        ' Mid$ keeps the last four characters of the file name; for example, "sunset.jpg" gives
        ' "\resources\backimage.jpg".
        Dim destPath As String = BookFilePath & "\resources\backimage" & Mid$(Path.GetFileName(TileImage), Len(Path.GetFileName(TileImage)) - 3)

        Teller = Teller + 1

        Try
            ' If the delete fails, only a message is shown; CopyFile below still tries to
            ' overwrite the file.
            If My.Computer.FileSystem.FileExists(destPath) Then
                Try
                    My.Computer.FileSystem.DeleteFile(destPath)
                Catch synError
                    MsgBox("Error wile trying to delete:" & destPath)
                End Try
            End If

            My.Computer.FileSystem.CopyFile(TileImage, destPath, True)
            TileImage = destPath

        Catch
            MsgBox("Error while trying to copy background: " & Path.GetFileName(destPath))
            Exit Sub
        End Try

        ' De checked restoren van te choices.
        For Each grp As DevExpress.XtraBars.Ribbon.GalleryItemGroup In GalleryImageBack.Gallery.Groups
            ' Checks are cleared in every group, so only the clicked item stays checked.
            For Each gi As Ribbon.GalleryItem In grp.Items
                gi.Checked = False
            Next
        Next

        e.Item.Checked = True

        ' Picked backgrounds are set untiled.
        Tiled = False
        Generate_Code("XML")

    End Sub

    Private Sub BtnImportBackground_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnImportBackground.ItemClick
        ' The user's own image becomes resources\backimage, as a gallery background does.
        OpenFileDialog.Filter = "Images (*.jpg;*.png;*.gif;*.bmp)|*.jpg;*.png;*.gif;*.bmp"
        If OpenFileDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The source extension is kept; for example, photo.png becomes resources\backimage.png.
        ' There is no Try here, so a failed copy raises.
        Dim destPath As String = BookFilePath & "\resources\backimage" & Path.GetExtension(OpenFileDialog.FileName)
        My.Computer.FileSystem.CopyFile(OpenFileDialog.FileName, destPath, True)
        TileImage = destPath
        Tiled = False
        Generate_Code("XML")
    End Sub

    Private Sub BtnBackStyle_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnBackStyle.ItemClick
        ' A solid background: no image, only the background colour.
        TileImage = "none"
        Tiled = False
        Generate_Code("XML")
    End Sub

    Private Sub BtnRefreshBook_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnRefreshBook.ItemClick
        ' Regenerates everything without changing any settings.
        Generate_Code("ALL")
    End Sub


#End Region

#Region "Animated"
    ''' <summary>
    ''' Builds the animation gallery from the Animations folder, using the same group layout as the
    ''' background gallery. The empty group at the returned index is removed.
    ''' </summary>
    Private Sub InitAnimatedGallery()

        RibbonControl.ForceInitialize()

        Dim pos As Integer
        Dim rootDir As String = Application.StartupPath & "\Animations\"
        Dim aDir As New DirectoryInfo(rootDir)

        ' Work with the Active Directory
        pos = WorkWithDirectory_Animated(aDir, 0)
        GalleryAnimated.Gallery.Groups.Remove(GalleryAnimated.Gallery.Groups(pos))

    End Sub

    ''' <summary>
    ''' Works like WorkWithDirectory_Background but excludes no folder names, so every subfolder
    ''' becomes a group.
    ''' </summary>
    Private Function WorkWithDirectory_Animated(ByVal aDir As DirectoryInfo, ByVal GroupNr As Integer) As Integer
        Dim dir As DirectoryInfo
        Dim grp As GalleryItemGroup

        ' Work with the Active files
        WorkWithFilesInAnimatedDir(aDir, GroupNr)

        GalleryAnimated.Gallery.Groups(GroupNr).Caption = aDir.Name

        ' Now, process each directory
        For Each dir In aDir.GetDirectories

            grp = New GalleryItemGroup
            grp.Caption = dir.Name
            WorkWithDirectory_Animated(dir, GroupNr)
            GalleryAnimated.Gallery.Groups.Add(grp)
            GroupNr = GroupNr + 1

        Next

        ' Return the New Group#
        Return GroupNr

    End Function

    Private Sub WorkWithFilesInAnimatedDir(ByVal aDir As DirectoryInfo, _
      ByVal GroupNr As Integer)
        Dim file As FileInfo
        Dim err As Boolean = False
        Dim img As Image
        Dim synError As Exception
        Dim gItem As Ribbon.GalleryItem

        ' Only .jpg files are listed. Each Tag is the file's full path, not a path to a separate
        ' original copy.
        For Each file In aDir.GetFiles("*.jpg")

            err = False
            Try
                img = Image.FromFile(file.FullName.Replace("\", "/"))
            Catch synError
                img = Nothing
                err = True
            End Try

            If err = False Then
                gItem = New Ribbon.GalleryItem
                gItem.Tag = file.FullName
                gItem.Image = img
                gItem.HoverImage = img
                GalleryAnimated.Gallery.Groups(GroupNr).Items.Add(gItem)
            End If

        Next
    End Sub

#End Region


End Class
