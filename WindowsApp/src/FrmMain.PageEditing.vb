' Edits the page list of the book in the main form: it moves, deletes and retitles pages and marks
' them as tear-off, and it also drives the skin gallery, the logo position, Save As and window
' layout. Each page is a row of Pagina, numbered 1 to LastPage, holding image path, number, title,
' tear-off flag and zoom type in fields 1 to 5. Every edit changes those rows, then updates the
' Gallery1 thumbnails (0-based, so row n is item n-1), and ends with Generate_Code. Selecting a
' thumbnail sets ThumbNailselectedIndex and turns the Flash preview through CallFlashProcedure.
' Page edits are refused while Converting is set.
Imports System.Threading
Imports System.IO
Imports System.Xml
Imports Ionic.Zip
Imports ShockwaveFlashObjects
Imports DevExpress.XtraEditors
Imports DevExpress.Skins
Imports DevExpress.Utils.Drawing
Imports DevExpress.Utils
Imports DevExpress.XtraBars.Ribbon
Imports DevExpress.XtraGrid
Imports DevExpress.XtraNavBar
Imports DevExpress.Utils.Frames
Imports DevExpress.XtraEditors.Repository
Imports System.Drawing.Imaging
Imports Elegant.Ui
Imports System.Runtime.InteropServices

Partial Public Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Swaps the selected page with the one before it, moving it one step toward page 1; the
    ''' selected index must be at least 2 so that row index-1 and gallery item index-2 exist.
    ''' </summary>
    Private Sub BtnPageMoveForward_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnPageMoveForward.ItemClick
        If Conversiontest() = True Then Exit Sub
        If ChkWireBinding.Checked = True Then IsPrepared = False

        Dim tempimage, temptitle As String
        Dim tempnumber As Integer
        ' All five fields are swapped one by one so the image, number, title, tear-off flag and
        ' zoom type stay together as one page.
        tempimage = Pagina(ThumbNailselectedIndex - 1, 1)
        Pagina(ThumbNailselectedIndex - 1, 1) = Pagina(ThumbNailselectedIndex, 1)
        Pagina(ThumbNailselectedIndex, 1) = tempimage
        tempnumber = Pagina(ThumbNailselectedIndex - 1, 2)
        Pagina(ThumbNailselectedIndex - 1, 2) = Pagina(ThumbNailselectedIndex, 2)
        Pagina(ThumbNailselectedIndex, 2) = tempnumber
        temptitle = Pagina(ThumbNailselectedIndex - 1, 3)
        Pagina(ThumbNailselectedIndex - 1, 3) = Pagina(ThumbNailselectedIndex, 3)
        Pagina(ThumbNailselectedIndex, 3) = temptitle
        Dim temptearoff As Boolean
        temptearoff = Pagina(ThumbNailselectedIndex - 1, 4)
        Pagina(ThumbNailselectedIndex - 1, 4) = Pagina(ThumbNailselectedIndex, 4)
        Pagina(ThumbNailselectedIndex, 4) = temptearoff
        Dim tempzoomtype As String
        tempzoomtype = Pagina(ThumbNailselectedIndex - 1, 5)
        Pagina(ThumbNailselectedIndex - 1, 5) = Pagina(ThumbNailselectedIndex, 5)
        Pagina(ThumbNailselectedIndex, 5) = tempzoomtype

        ' Only the two affected thumbnails get new images, at 0-based positions index-2 and
        ' index-1. For example, with page 3 selected, rows 2 and 3 swap and gallery items 1 and 2
        ' are reloaded.
        Gallery1.Items.Item(ThumbNailselectedIndex - 2).Image = Image.FromFile(Pagina(ThumbNailselectedIndex - 1, 1).Replace("\", "/"))
        Gallery1.Items.Item(ThumbNailselectedIndex - 1).Image = Image.FromFile(Pagina(ThumbNailselectedIndex, 1).Replace("\", "/"))

        ' Selecting item index-2 keeps the moved page selected, so with page 3 selected the
        ' selection becomes page 2.
        Gallery1.SelectedItem = Gallery1.Items.Item(ThumbNailselectedIndex - 2)
        Gallery1.Refresh()
        ' Reads the index back from the gallery so it is 1-based again, whether or not the
        ' SelectedItemChanged handler already set it.
        ThumbNailselectedIndex = Gallery1.Items.IndexOf(Gallery1.SelectedItem) + 1
        TurnPage(ThumbNailselectedIndex)
        Generate_Code("XML")
    End Sub
    ''' <summary>
    ''' Returns True, and tells the user to wait, while Converting is set; every page edit handler
    ''' calls this first and stops when it returns True.
    ''' </summary>
    Private Function Conversiontest() As Boolean
        If Converting = True Then
            MessageBox.Show("Please wait for conversion process to finish", "Webbookbinder", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return True
        Else
            Return False
        End If
    End Function
    ''' <summary>
    ''' Mirror of the forward move: swaps the selected row with the next one, so the selected page
    ''' must be below LastPage.
    ''' </summary>
    Private Sub BtnPageMoveBack_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnPageMoveBack.ItemClick
        If Conversiontest() = True Then Exit Sub
        If ChkWireBinding.Checked = True Then IsPrepared = False

        Dim tempimage, temptitle As String
        Dim tempnumber As Integer
        tempimage = Pagina(ThumbNailselectedIndex + 1, 1)
        Pagina(ThumbNailselectedIndex + 1, 1) = Pagina(ThumbNailselectedIndex, 1)
        Pagina(ThumbNailselectedIndex, 1) = tempimage
        tempnumber = Pagina(ThumbNailselectedIndex + 1, 2)
        Pagina(ThumbNailselectedIndex + 1, 2) = Pagina(ThumbNailselectedIndex, 2)
        Pagina(ThumbNailselectedIndex, 2) = tempnumber
        temptitle = Pagina(ThumbNailselectedIndex + 1, 3)
        Pagina(ThumbNailselectedIndex + 1, 3) = Pagina(ThumbNailselectedIndex, 3)
        Pagina(ThumbNailselectedIndex, 3) = temptitle
        Dim temptearoff As Boolean
        temptearoff = Pagina(ThumbNailselectedIndex + 1, 4)
        Pagina(ThumbNailselectedIndex + 1, 4) = Pagina(ThumbNailselectedIndex, 4)
        Pagina(ThumbNailselectedIndex, 4) = temptearoff
        Dim tempzoomtype As String
        tempzoomtype = Pagina(ThumbNailselectedIndex + 1, 5)
        Pagina(ThumbNailselectedIndex + 1, 5) = Pagina(ThumbNailselectedIndex, 5)
        Pagina(ThumbNailselectedIndex, 5) = tempzoomtype

        ' Reloads gallery items index-1 and index, which now show rows index and index+1.
        Gallery1.Items.Item(ThumbNailselectedIndex - 1).Image = Image.FromFile(Pagina(ThumbNailselectedIndex, 1).Replace("\", "/"))
        Gallery1.Items.Item(ThumbNailselectedIndex).Image = Image.FromFile(Pagina(ThumbNailselectedIndex + 1, 1).Replace("\", "/"))

        ' Item index (0-based) is page index+1, where the moved page now sits, so
        ' ThumbNailselectedIndex grows by one.
        Gallery1.SelectedItem = Gallery1.Items.Item(ThumbNailselectedIndex)
        Gallery1.Refresh()
        ThumbNailselectedIndex = Gallery1.Items.IndexOf(Gallery1.SelectedItem) + 1
        TurnPage(ThumbNailselectedIndex)
        Generate_Code("XML")
    End Sub
    ''' <summary>
    ''' Deletes the selected page and its image and zoom files, then rebuilds the whole thumbnail
    ''' gallery.
    ''' </summary>
    Private Sub BtnPageDelete_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnPageDelete.ItemClick
        If Conversiontest() = True Then Exit Sub
        ' The image path is captured before the rows shift, because the shift overwrites it and
        ' the path is still needed for deleting files.
        Dim zoompage As String = Pagina(ThumbNailselectedIndex, 1)
        If LastPage <> 0 Then
            If ChkWireBinding.Checked = True Then IsPrepared = False

            ' Each row from the selected one up to LastPage takes the contents of the row after
            ' it, which closes the gap left by the deleted page.
            For Index = ThumbNailselectedIndex To LastPage Step 1
                Pagina(Index, 1) = Pagina(Index + 1, 1)
                Pagina(Index, 2) = Pagina(Index + 1, 2)
                Pagina(Index, 3) = Pagina(Index + 1, 3)
                Pagina(Index, 4) = Pagina(Index + 1, 4)
                Pagina(Index, 5) = Pagina(Index + 1, 5)
            Next Index
            ' EvenAantalPaginas is flipped once per deleted page, in step with LastPage going down
            ' by one.
            EvenAantalPaginas = Not EvenAantalPaginas
            LastPage = LastPage - 1
            ' OldLastpage keeps the page count from before this delete.
            OldLastpage = LastPage + 1
            NumberOfDeletedPages = NumberOfDeletedPages + 1
            Gallery1.Items.Clear()
            If LastPage <> 0 Then
                For Index = 1 To LastPage Step 1
                    ToonPreviewImages(Index)
                Next Index
                Gallery1.Refresh()
                ' If a page followed the deleted one, the same gallery position now holds it and
                ' is selected. Otherwise the new last page is selected. Example: deleting page 5
                ' of 5 leaves LastPage 4, and item 3 is selected.
                If ThumbNailselectedIndex < LastPage Then
                    Gallery1.SelectedItem = Gallery1.Items.Item(ThumbNailselectedIndex - 1)
                Else
                    Gallery1.SelectedItem = Gallery1.Items.Item(LastPage - 1)
                End If
                UpdateBookInfo()
                ' Deleting page 2 of 5 turns to page 2, which is the old page 3. Deleting the last
                ' page turns to LastPage+1 instead.
                If ThumbNailselectedIndex < LastPage Then
                    TurnPage(ThumbNailselectedIndex)
                Else
                    TurnPage(LastPage + 1)
                End If
            Else
                Gallery1.Refresh()
                ' With no pages left, the page ribbon is reset with 0 and UpdateBookInfo is not
                ' called.
                ZetPageRibbonKlaar(0)
            End If
            ' For jpg zoom pages the zoom file has the same name as the page image; otherwise it
            ' has the same base name with an .swf extension. A failed delete is ignored, so a
            ' missing file does not stop the edit.
            Try
                If ZoompageType = "jpg" Then
                    System.IO.File.Delete(BookFilePath & "\zoompages\" & Path.GetFileName(zoompage))
                Else
                    System.IO.File.Delete(BookFilePath & "\zoompages\" & Path.GetFileNameWithoutExtension(zoompage) + ".swf")
                End If
            Catch ex As Exception
            End Try
            ' Deletes the page image itself, also ignoring any failure.
            Try
                File.Delete(zoompage)
            Catch ex As Exception
            End Try
        End If
        ' Runs even when LastPage was already 0 and nothing was removed.
        Generate_Code("XML")
    End Sub
    ''' <summary>
    ''' Moves the selected page to position 1 and shifts every page before it one row down.
    ''' </summary>
    Private Sub BtnPageToFront_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnPageToFront.ItemClick
        If Conversiontest() = True Then Exit Sub
        If ChkWireBinding.Checked = True Then IsPrepared = False
        Dim imagefilename, pagetitle As String
        Dim imagenumber As Integer
        Dim TempZoomType As String, Temptearoff As Boolean
        imagefilename = Pagina(ThumbNailselectedIndex, 1)
        imagenumber = Pagina(ThumbNailselectedIndex, 2)
        pagetitle = Pagina(ThumbNailselectedIndex, 3)
        Temptearoff = Pagina(ThumbNailselectedIndex, 4)
        TempZoomType = Pagina(ThumbNailselectedIndex, 5)

        ' Runs from the selected row down to 2 so each row is copied before it is overwritten.
        ' With page 4 selected, rows 3, 2 and 1 move to 4, 3 and 2, and the saved row goes into
        ' row 1.
        For Index = ThumbNailselectedIndex To 2 Step -1
            Pagina(Index, 1) = Pagina(Index - 1, 1)
            Pagina(Index, 2) = Pagina(Index - 1, 2)
            Pagina(Index, 3) = Pagina(Index - 1, 3)
            Pagina(Index, 4) = Pagina(Index - 1, 4)
            Pagina(Index, 5) = Pagina(Index - 1, 5)
        Next Index
        Pagina(1, 1) = imagefilename
        Pagina(1, 2) = imagenumber
        Pagina(1, 3) = pagetitle
        Pagina(1, 4) = Temptearoff
        Pagina(1, 5) = TempZoomType
        ' The gallery is rebuilt from every row because every thumbnail between 1 and the old
        ' position has changed.
        Gallery1.Items.Clear()
        For Index = 1 To LastPage Step 1
            ToonPreviewImages(Index)
        Next Index
        Gallery1.Refresh()
        ' Selects the first item, which is the moved page; the SelectedItemChanged handler then
        ' updates the index and the preview.
        Gallery1.SelectedItem = Gallery1.Items.Item(0)
        Generate_Code("XML")
    End Sub
    ''' <summary>
    ''' Moves the selected page to LastPage; the pages after it each move one row up.
    ''' </summary>
    Private Sub BtnPageToBack_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnPageToBack.ItemClick
        If Conversiontest() = True Then Exit Sub
        If ChkWireBinding.Checked = True Then IsPrepared = False
        Dim imagefilename, pagetitle As String
        Dim imagenumber As Integer
        Dim TempZoomType As String, Temptearoff As Boolean
        imagefilename = Pagina(ThumbNailselectedIndex, 1)
        imagenumber = Pagina(ThumbNailselectedIndex, 2)
        pagetitle = Pagina(ThumbNailselectedIndex, 3)
        Temptearoff = Pagina(ThumbNailselectedIndex, 4)
        TempZoomType = Pagina(ThumbNailselectedIndex, 5)

        ' Runs upward from the row after the selection, so each row is read before the row above
        ' it is overwritten.
        For Index = ThumbNailselectedIndex + 1 To LastPage
            Pagina(Index - 1, 1) = Pagina(Index, 1)
            Pagina(Index - 1, 2) = Pagina(Index, 2)
            Pagina(Index - 1, 3) = Pagina(Index, 3)
            Pagina(Index - 1, 4) = Pagina(Index, 4)
            Pagina(Index - 1, 5) = Pagina(Index, 5)
        Next Index
        Pagina(LastPage, 1) = imagefilename
        Pagina(LastPage, 2) = imagenumber
        Pagina(LastPage, 3) = pagetitle
        Pagina(LastPage, 4) = Temptearoff
        Pagina(LastPage, 5) = TempZoomType
        Gallery1.Items.Clear()
        For Index = 1 To LastPage Step 1
            ToonPreviewImages(Index)
        Next Index
        Gallery1.Refresh()
        ' Selects the last item, where the moved page now is.
        Gallery1.SelectedItem = Gallery1.Items.Item(LastPage - 1)
        Generate_Code("XML")
    End Sub
    ''' <summary>
    ''' Writes the typed title straight into field 3 of the selected row; nothing is regenerated
    ''' here.
    ''' </summary>
    Private Sub TxtPageTitle_EditValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtPageTitle.EditValueChanged
        Pagina(ThumbNailselectedIndex, 3) = TxtPageTitle.EditValue
    End Sub
    ''' <summary>
    ''' Keeps the selected page, the ribbon and the Flash preview in step with the thumbnail the
    ''' user picks.
    ''' </summary>
    Private Sub Gallery1_SelectedItemChanged(ByVal sender As System.Object, ByVal e As Elegant.Ui.GallerySelectedItemChangedEventArgs) Handles Gallery1.SelectedItemChanged
        ' Returns at once while DoNothing is set, skipping every update below.
        If DoNothing = True Then Return
        ' Gallery positions are 0-based and page rows 1-based, hence the +1.
        ThumbNailselectedIndex = Gallery1.Items.IndexOf(Gallery1.SelectedItem) + 1
        FlashPageFlipTarget = Gallery1.Items.IndexOf(Gallery1.SelectedItem) + 1
        Ribbon.SelectedPage = RibbonPagePageSettings
        ' In left-to-right mode the preview page equals the gallery position plus one. In
        ' right-to-left mode pages are counted from the end.
        If ChkRightToLeft.Checked = False Then
            CallFlashProcedure("VBGotoPage", Gallery1.Items.IndexOf(Gallery1.SelectedItem) + 1)
            ZetPageRibbonKlaar(Gallery1.Items.IndexOf(Gallery1.SelectedItem) + 1)
            CurrentPage = Gallery1.Items.IndexOf(Gallery1.SelectedItem) + 1
        Else
            ' Right-to-left with EvenAantalPaginas True: with LastPage 8, item 0 goes to page 8
            ' and item 7 to page 1. Otherwise one more is added: with LastPage 7, item 0 goes to
            ' page 8 and item 6 to page 2. The page ribbon still gets the plain gallery position.
            If EvenAantalPaginas = True Then
                CallFlashProcedure("VBGotoPage", LastPage - Gallery1.Items.IndexOf(Gallery1.SelectedItem))
                ZetPageRibbonKlaar(Gallery1.Items.IndexOf(Gallery1.SelectedItem) + 1)
                CurrentPage = LastPage - Gallery1.Items.IndexOf(Gallery1.SelectedItem)
            Else
                CallFlashProcedure("VBGotoPage", LastPage - Gallery1.Items.IndexOf(Gallery1.SelectedItem) + 1)
                ZetPageRibbonKlaar(Gallery1.Items.IndexOf(Gallery1.SelectedItem) + 1)
                CurrentPage = LastPage - Gallery1.Items.IndexOf(Gallery1.SelectedItem) + 1
            End If
        End If
        ' When the gallery has no items, the full code is regenerated with "ALL" rather than only
        ' the XML.
        If Gallery1.Items.Count = 0 Then Generate_Code("ALL")

    End Sub
    ''' <summary>
    ''' Calls the function ProcedureName of the book shown in the Flash preview with one number,
    ''' e.g. VBGotoPage with the page to turn to. The preview is the control Generate_Code last
    ''' rebuilt. A preview that is not there or whose movie is not loaded yet is left alone.
    ''' </summary>
    Private Sub CallFlashProcedure(ByVal ProcedureName As String, ByVal Argument As Integer)
        Dim Flashbook As AxShockwaveFlashObjects.AxShockwaveFlash = Flashbook1
        ' flashsequence picks which of the two preview controls receives the call.
        If flashsequence = True Then Flashbook = Flashbook2
        If Flashbook Is Nothing Then Exit Sub

        Try
            ' Builds an external-call request naming the function, with the argument as one number
            ' element. Any exception from the call is swallowed, so a failed call changes nothing
            ' in the editor.
            Flashbook.CallFunction("<invoke name=""" & ProcedureName & """ returntype=""xml""><arguments><number>" & CStr(Argument) & "</number></arguments></invoke>")
        Catch
        End Try
    End Sub
    ''' <summary>
    ''' Stores the toggle state of the tear-off button in field 4 of the selected page and
    ''' regenerates everything with "ALL", not just the XML.
    ''' </summary>
    Private Sub BtnPageTearOff_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnPageTearOff.ItemClick
        Pagina(ThumbNailselectedIndex, 4) = BtnPageTearOff.Down
        Generate_Code("ALL")
    End Sub
    ''' <summary>
    ''' Asks for a .wbb file name, starting from the book name and the last folder used. On OK it
    ''' saves the book and remembers that folder for next time.
    ''' </summary>
    Private Sub BtnSaveBookAs_ItemClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnSaveBookAs.ItemClick
        SaveFileDialog.FileName = BookName
        SaveFileDialog.InitialDirectory = My.Settings.SelectedPathBook
        SaveFileDialog.Filter = "(*.wbb)|*.wbb|Alle bestanden (*.*)|*.*"
        If SaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            BookName = SaveFileDialog.FileName
            ' ShowDialog blocks, so SaveBook only starts after the message form is closed.
            frmSaveMessage.ShowDialog()
            SaveBook(BookName, False, True, BookFilePath)
            My.Settings.SelectedPathBook = Path.GetDirectoryName(SaveFileDialog.FileName)
            My.Settings.Save()
        End If
    End Sub
    ''' <summary>
    ''' Fills group 0 of GallerySkins with one item per installed skin. Each item shows a button
    ''' drawn in that skin.
    ''' </summary>
    Private Sub InitSkinGallery()
        Dim editSkinButton As New SimpleButton()
        Dim skinEdit As SkinContainer
        For Each skinEdit In DevExpress.Skins.SkinManager.Default.Skins
            ' One button is reused: it is switched to each skin in turn and drawn right away, so
            ' each image shows that skin.
            editSkinButton.LookAndFeel.SetSkinStyle(skinEdit.SkinName)

            ' Add a gallery item with the specified caption and an image.
            Dim item As New DevExpress.XtraBars.Ribbon.GalleryItem()
            GallerySkins.Gallery.Groups(0).Items.Add(item)
            ' The normal image is 32 by 17 with an indent of 2, and the hover image is 70 by 36
            ' with an indent of 5.
            item.Image = GetSkinImage(editSkinButton, 32, 17, 2)
            item.HoverImage = GetSkinImage(editSkinButton, 70, 36, 5)
            ' The caption is the exact skin name; the gallery click handler passes it back to
            ' SetSkinStyle.
            item.Caption = skinEdit.SkinName
            item.Hint = skinEdit.SkinName
        Next skinEdit
    End Sub

    ''' <summary>
    ''' Gets the Bitmap image of a skin skined button
    ''' </summary>
    ''' <param name="button">A button skined with a skin used for image generation</param>
    ''' <param name="width">The width of the image</param>
    ''' <param name="height">The height of the image</param>
    ''' <param name="indent">The indent between the skined border and the skined button</param>
    ''' <returns>The Bitmap containing the image of the button drawn with the desired skin</returns>
    Private Function GetSkinImage(ByVal button As SimpleButton, ByVal width As Integer, ByVal height As Integer, ByVal indent As Integer) As Bitmap

        Dim skinImage As Bitmap = New Bitmap(width, height)

        Using g As Graphics = Graphics.FromImage(skinImage)

            ' Panel and border are drawn over the whole bitmap, then the button is drawn inset by
            ' indent on every side.
            Dim ee As New StyleObjectInfoArgs(New GraphicsCache(g))
            ee.Bounds = New Rectangle(0, 0, width, height)
            button.LookAndFeel.Painter.GroupPanel.DrawObject(ee)
            button.LookAndFeel.Painter.Border.DrawObject(ee)

            ' For 32 by 17 with indent 2, the button fills the rectangle at (2,2) sized 28 by 13.
            ee.Bounds = New Rectangle(indent, indent, width - indent * 2, height - indent * 2)
            button.LookAndFeel.Painter.Button.DrawObject(ee)

        End Using

        Return skinImage

    End Function
    ''' <summary>
    ''' Applies the clicked skin by its caption and saves it as the Skinname setting.
    ''' </summary>
    Private Sub GallerySkins_Gallery_ItemClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.Ribbon.GalleryItemClickEventArgs) Handles GallerySkins.ItemClick
        BarAndDockingController1.LookAndFeel.SetSkinStyle(e.Item.Caption)
        My.Settings.Skinname = e.Item.Caption
        My.Settings.Save()

    End Sub
    ''' <summary>
    ''' Centers Monitor inside the tab page. The / gives a Double that is rounded on assignment, so
    ''' a spare width of 401 puts Left at 200.
    ''' </summary>
    Private Sub XtraTabPageMonitor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles XtraTabPageMonitor.Resize
        Monitor.Left = (XtraTabPageMonitor.Width - Monitor.Width) / 2
        Monitor.Top = (XtraTabPageMonitor.Height - Monitor.Height) / 2
    End Sub
    ''' <summary>
    ''' The sender is the in-place editor, whose value is copied into the bar item TxtLogoXOffset
    ''' before the XML is regenerated and the logo repositioned.
    ''' </summary>
    Private Sub TxtLogoXOffset_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryItemLogoX.EditValueChanged
        Dim edit As DevExpress.XtraEditors.BaseEdit = CType(sender, DevExpress.XtraEditors.BaseEdit)
        TxtLogoXOffset.EditValue = edit.EditValue
        Generate_Code("XML")
        Positioneer_Logo()
    End Sub
    ''' <summary>
    ''' Same as the X offset handler, for TxtLogoYOffset.
    ''' </summary>
    Private Sub TxtLogoYOffset_EditValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles RepositoryItemLogoY.EditValueChanged
        Dim edit As DevExpress.XtraEditors.BaseEdit = CType(sender, DevExpress.XtraEditors.BaseEdit)
        TxtLogoYOffset.EditValue = edit.EditValue
        Generate_Code("XML")
        Positioneer_Logo()
    End Sub
    ''' <summary>
    ''' Each double-click moves LogoPosition one step through the cycle TL, TC, TR, ML, MC, MR, BL,
    ''' BC, BR, then back to TL, and shows the matching glyph. Any other value is left unchanged.
    ''' </summary>
    Private Sub BtnLogoPosition_ItemDoubleClick(ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles BtnLogoPosition.ItemDoubleClick
        Select Case LogoPosition
            Case "TL"
                BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_TC
                LogoPosition = "TC"
            Case "TC"
                BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_TR
                LogoPosition = "TR"
            Case "TR"
                BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_ML
                LogoPosition = "ML"
            Case "ML"
                BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_MC
                LogoPosition = "MC"
            Case "MC"
                BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_MR
                LogoPosition = "MR"
            Case "MR"
                BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_BL
                LogoPosition = "BL"
            Case "BL"
                BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_BC
                LogoPosition = "BC"
            Case "BC"
                BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_BR
                LogoPosition = "BR"
            Case "BR"
                BtnLogoPosition.LargeGlyph = My.Resources.Logo_pos_TL
                LogoPosition = "TL"
        End Select
        ' Choosing a position also unhides the logo.
        ChkHideLogo.Checked = False
        Generate_Code("XML")
        Positioneer_Logo()
    End Sub
    ''' <summary>
    ''' Waits interval milliseconds without freezing the form. A zero or negative interval returns
    ''' at once.
    ''' </summary>
    Private Sub wait(ByVal interval As Integer)
        Dim sw As New Stopwatch
        sw.Start()
        ' Application.DoEvents keeps processing messages during the loop, so other event handlers
        ' of the form can run before wait returns.
        Do While sw.ElapsedMilliseconds < interval
            Application.DoEvents()
        Loop
        sw.Stop()
    End Sub
End Class
