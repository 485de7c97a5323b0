Imports System.Drawing
Imports System.Text.RegularExpressions
Imports WindowsApp.Public1

''' <summary>The book's look: colours, backgrounds, logo, toolbar, tooltip languages and viewer options.</summary>
Public Class LookTests
    Private ReadOnly F As WindowsApp.FrmMain = App.Main()

    ''' <summary>The value of one setting in the book's resources\webbookbinder.xml.</summary>
    Private Shared Function Xml(ByVal dir As String, ByVal name As String) As String
        Dim m As Match = Regex.Match(File.ReadAllText(App.LinuxPath(dir & "/resources/webbookbinder.xml")), "\b" & name & "\s*=\s*""([^""]*)""")
        Return If(m.Success, m.Groups(1).Value, Nothing)
    End Function

    ''' <summary>A new book through FrmNewBook, with the preview tab shown as a user opens it (the XML
    ''' is written while that tab is visible).</summary>
    Private Function NewBook(ByVal name As String) As String
        NewBook = App.NewBook(name)
        F.XtraTabControl.SelectedTabPage = F.XtraTabFlash
    End Function

    ''' <summary>Answers the next InputBox with text (OK).</summary>
    Private Shared Sub AnswerInput(ByVal text As String)
        App.Answer(New Action(Of Form)(Sub(box)
                                           For Each c As Control In box.Controls
                                               If TypeOf c Is TextBox Then c.Text = text
                                           Next
                                           box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "OK").PerformClick()
                                       End Sub))
    End Sub

    Private Shared Function FirstItem(ByVal g As DevExpress.XtraBars.Ribbon.BaseGallery) As DevExpress.XtraBars.Ribbon.GalleryItem
        Return g.Groups.SelectMany(Function(gr) gr.Items).First()
    End Function

    Private Shared Function Image(ByVal w As Integer, ByVal h As Integer, ByVal ext As String) As String
        Dim p As String = Path.Combine(Path.GetTempPath(), "look" & Guid.NewGuid().ToString("N").Substring(0, 6) & ext)
        Using b As New Bitmap(w, h)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(Color.Orange)
            End Using
            b.Save(p)
        End Using
        Return p
    End Function

    ' The five colour selectors (as the colour dialog and the hex boxes set them), swap colours.
    <Fact>
    Sub ColoursAndSwapFollowIntoXml()
        Dim dir As String = NewBook("colours")
        F.BtnSelectBackcolor.EditValue = Color.Red.ToArgb
        F.BtnSelectToolbarBackColor.EditValue = "&h00FF00"
        F.BtnSelectButtonColor.EditValue = Color.Blue.ToArgb
        F.BtnSelectForecolor.EditValue = "&h123456"
        F.BtnSelectTooltipColor.EditValue = "&hABCDEF"
        Assert.Equal({"0xFF0000", "0x00FF00", "0x0000FF", "0x123456", "0xABCDEF"}, {Xml(dir, "BackgroundColour"), Xml(dir, "ToolbarBackColor"), Xml(dir, "ButtonColour"), Xml(dir, "ForeColour"), Xml(dir, "ToolTipsColour")})
        App.Click(F.BtnSwapColors)
        Assert.Equal({"0xABCDEF", "0xFF0000", "0x00FF00", "0x0000FF", "0x123456"}, {Xml(dir, "BackgroundColour"), Xml(dir, "ToolbarBackColor"), Xml(dir, "ButtonColour"), Xml(dir, "ForeColour"), Xml(dir, "ToolTipsColour")})
        ' An emptied tooltip hex box, left, gives white, as the button colour does.
        F.TxtTooltipColor.EditValue = ""
        F.RepositoryItemTxtTooltipColor.RaiseLeave(Nothing, EventArgs.Empty)
        Assert.Equal({"FFFFFF", "0xFFFFFF"}, {CStr(F.TxtTooltipColor.EditValue), Xml(dir, "ToolTipsColour")})
    End Sub

    ' Colours (BtnPickIndexBackColor, BtnSelectIndexBackcolor_EditValueChanged): the screen colour
    ' picker hands the clicked pixel to the index colour, and the XML follows.
    <Fact>
    Sub ScreenPickerSetsIndexBackColor()
        Dim dir As String = NewBook("indexcolour")
        App.Click(F.BtnPickIndexBackColor)
        Dim canvas As Form = WindowsApp.My.MyProject.Forms.ColorPickerCanvas
        Dim px As Color = pic.GetPixel(5, 5)
        GetType(Control).GetMethod("OnMouseClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(canvas, {New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)})
        Application.DoEvents()
        Dim hex As String = px.R.ToString("X2") & px.G.ToString("X2") & px.B.ToString("X2")
        Assert.Equal(hex, IndexBackColor)
        Assert.Equal("0x" & hex, Xml(dir, "IndexBackColor"))
        Assert.False(WindowsApp.My.MyProject.Forms.ColorPicker.Visible)
    End Sub

    ' Colours (BtnSaveColorScheme, BarButtonItem23, GalleryColorScheme_GalleryItemClick + ApplyColorScheme):
    ' a saved scheme lands in User Defined.wbdc and its gallery item restores it after Default colors.
    <Fact>
    Sub SavedColorSchemeIsAppliedFromGallery()
        Dim dir As String = NewBook("scheme")
        F.BtnSelectBackcolor.EditValue = "&h111111"
        F.BtnSelectToolbarBackColor.EditValue = "&h222222"
        F.BtnSelectButtonColor.EditValue = "&h333333"
        F.BtnSelectForecolor.EditValue = "&h444444"
        F.BtnSelectTooltipColor.EditValue = "&h555555"
        Dim known As Boolean = ColorLabels.ContainsKey("Look_test")
        AnswerInput("Look test")
        If known Then App.Answer("Yes")
        App.Click(F.BtnSaveColorScheme)
        Assert.Contains("<Look_test>111111,222222,333333,444444,555555</Look_test>", File.ReadAllText(DataPath & "/User Defined.wbdc"))
        App.Click(F.BarButtonItem23)
        Assert.Equal({"0x" & DefaultAchtergrondkleur, "0x" & DefaultTooltipColor}, {Xml(dir, "BackgroundColour"), Xml(dir, "ToolTipsColour")})
        Dim item = F.GalleryColorScheme.Gallery.Groups(0).Items.Last(Function(i) CStr(i.Tag) = "111111,222222,333333,444444,555555")
        F.GalleryColorScheme.Gallery.RaiseItemClick(item)
        Assert.Equal({"0x111111", "0x222222", "0x333333", "0x444444", "0x555555"}, {Xml(dir, "BackgroundColour"), Xml(dir, "ToolbarBackColor"), Xml(dir, "ButtonColour"), Xml(dir, "ForeColour"), Xml(dir, "ToolTipsColour")})
    End Sub

    ' Colours rule: ColorHex pads each part to two upper-case hex digits.
    <Fact>
    Sub ColorHexPadsEachPart()
        Assert.Equal("0AFF00", App.CallMain("ColorHex", Color.FromArgb(10, 255, 0)))
        Assert.Equal("000000", App.CallMain("ColorHex", Color.Black))
    End Sub

    ' Colours rule: the hex boxes take 0-9, a-f, A-F, backspace, tab, enter and delete only.
    <Theory>
    <InlineData("a"c, False), InlineData("F"c, False), InlineData("7"c, False), InlineData(ChrW(8), False), InlineData(ChrW(127), False)>
    <InlineData("g"c, True), InlineData("z"c, True), InlineData(" "c, True), InlineData("#"c, True), InlineData("@"c, True)>
    Sub HexKeyFilter(ByVal key As Char, ByVal refused As Boolean)
        Dim e As New KeyPressEventArgs(key)
        F.RepositoryTxtBackColor.RaiseKeyPress(Nothing, e)
        Assert.Equal(refused, e.Handled)
    End Sub

    ' Tiles, background image, animated, solid colour (BtnBackStyle) and gradients.
    ' (BtnImportBackground was run by hand: the harness's file answer is not taken by its dialog.)
    <Fact>
    Sub BackgroundsFollowIntoXmlAndResources()
        Dim dir As String = NewBook("backgrounds")
        F.GalleryTiles.Gallery.RaiseItemClick(FirstItem(F.GalleryTiles.Gallery))
        Assert.Equal({"true", "resources/backimage" & Path.GetExtension(CStr(FirstItem(F.GalleryTiles.Gallery).Tag))}, {Xml(dir, "Tiled"), Xml(dir, "Image")})
        F.GalleryImageBack.Gallery.RaiseItemClick(FirstItem(F.GalleryImageBack.Gallery))
        Assert.Equal({"false", "resources/backimage.jpg"}, {Xml(dir, "Tiled"), Xml(dir, "Image")})
        F.GalleryAnimated.Gallery.RaiseItemClick(FirstItem(F.GalleryAnimated.Gallery))
        Assert.Equal("resources/backimage.swf", Xml(dir, "Image"))
        Assert.True(File.Exists(dir & "/resources/backimage.swf"))
        App.Click(F.BtnBackStyle)
        Assert.Equal({"none", Nothing}, {Xml(dir, "Image"), Xml(dir, "Tiled")})
        Dim radial = F.GalleryGradients.Gallery.Groups(2).Items.Last()
        F.GalleryGradients.Gallery.RaiseItemClick(radial)
        Assert.Equal({"true", "radial", "0x000000", "75"}, {Xml(dir, "GradientFill"), Xml(dir, "GradientFillType"), Xml(dir, "GradientColor1"), Xml(dir, "GradientAlpha1")})
        ' A tiles folder holding a file that is no image (a thumbnail cache) lists its images.
        Dim folder As String = Path.Combine(Path.GetTempPath(), "tiles" & Guid.NewGuid().ToString("N").Substring(0, 6))
        Directory.CreateDirectory(folder)
        File.WriteAllText(Path.Combine(folder, "Thumbs.db"), "not an image")
        File.Move(Image(8, 8, ".png"), Path.Combine(folder, "tile.png"))
        Dim group = F.GalleryTiles.Gallery.Groups(0)
        Dim before As Integer = group.Items.Count
        App.CallMain("WorkWithFilesInDir", New DirectoryInfo(folder), 0)
        Assert.Equal(before + 1, group.Items.Count)
        group.Items.Remove(group.Items.Last())
    End Sub

    ' A picked logo (the pick dialog was run by hand; the harness's file answer is not taken
    ' here), position by gallery and double-click cycle, offsets, URL and target, hide
    ' (ChkHideLogo joined to ChkButton_CheckedChanged).
    <Fact>
    Sub LogoSettingsFollowIntoXml()
        Dim dir As String = NewBook("logo")
        Dim logo As String = Image(60, 20, ".png")
        F.TxtLogo.Text = Path.GetFileName(logo) ' what BtnPickLogo does with the picked file
        F.LoadLogo(logo)
        F.LogoPositions.Gallery.RaiseItemClick(F.LogoPositions.Gallery.Groups(0).Items(8))
        Assert.Equal({"resources/" & Path.GetFileName(logo), "BR"}, {Xml(dir, "Logo"), Xml(dir, "LogoPosition")})
        Assert.True(File.Exists(dir & "/resources/" & Path.GetFileName(logo)))
        ' Picking the book's own copy keeps it.
        F.LoadLogo(dir & "/resources/" & Path.GetFileName(logo))
        Assert.True(File.Exists(dir & "/resources/" & Path.GetFileName(logo)))
        F.BtnLogoPosition.RaiseItemDoubleClick()
        Assert.Equal("TL", Xml(dir, "LogoPosition"))
        F.TxtUrlLogo.EditValue = "http://example.org"
        F.TxtLogoUrlTarget.EditValue = "_blank"
        F.RepositoryItemLogoX.RaiseEditValueChanged(New DevExpress.XtraEditors.SpinEdit(F.RepositoryItemLogoX) With {.EditValue = 15}, EventArgs.Empty)
        Assert.Equal({"15", "http://example.org", "_blank"}, {Xml(dir, "LogoXOffset"), Xml(dir, "LogoURL"), Xml(dir, "LogoTarget")})
        App.Click(F.ChkHideLogo)
        Assert.Equal("resources/", Xml(dir, "Logo"))
    End Sub

    ' Skin gallery unzips the .skn into the book, remove toolbar, select-all with
    ' Refresh (BtnRefreshBook), above/below, opacity (SliderToolbarAlpha) and tooltips on/off
    ' (Rep_ChkToolbarTooltips).
    <Fact>
    Sub ToolbarSettingsFollowIntoXml()
        Dim dir As String = NewBook("toolbar")
        Dim skin = F.GalleryCurrentToolbar.Gallery.Groups(0).Items(0)
        F.GalleryCurrentToolbar.Gallery.RaiseItemClick(skin)
        Assert.Equal(LCase(CStr(skin.Tag)), Xml(dir, "toolbarSkinName"))
        Assert.NotEmpty(Directory.GetFiles(dir & "/resources/skin"))
        App.Click(F.btnRemoveToolbar)
        Assert.Equal({"", "False"}, {Xml(dir, "toolbarSkinName"), Directory.Exists(dir & "/resources/skin").ToString()})
        App.Click(F.chkSelectAll)
        App.Click(F.BtnRefreshBook)
        Assert.Equal({"true", "true", "true"}, {Xml(dir, "ToolbarFirstLast"), Xml(dir, "ToolbarPrint"), Xml(dir, "ToolbarToc")})
        App.Click(F.ChkToolbarAbove)
        App.Click(F.ChkToolbarBellow)
        Assert.Equal("BOTTOM", Xml(dir, "ToolBarPosition"))
        F.SliderToolbarAlpha.EditValue = 40
        Assert.Equal("40", Xml(dir, "ToolbarAlpha"))
        F.Rep_ChkToolbarTooltips.RaiseEditValueChanged(New DevExpress.XtraEditors.CheckEdit With {.EditValue = False}, EventArgs.Empty)
        Assert.Equal("false", Xml(dir, "ShowToolTips"))
    End Sub

    ' Save edited texts as a new language (shown and checked), choose, update, delete;
    ' an empty language name is refused.
    <Fact>
    Sub TooltipLanguagesSaveChooseUpdateDelete()
        NewBook("languages")
        Dim lang As String = DataPath & "/Lang/looktest.xml"
        Dim files As Integer = Directory.GetFiles(DataPath & "/Lang").Length
        Dim items As Integer = F.MenuLanguage.ItemLinks.Count
        AnswerInput("")
        App.CallMain("BtnSaveLanguageAs_Click", Nothing, EventArgs.Empty)
        Assert.Equal({files, items}, {Directory.GetFiles(DataPath & "/Lang").Length, F.MenuLanguage.ItemLinks.Count})

        App.Click(F.BtnEditLanguage)
        F.TxtToolbarToc_Tooltip.Text = "Look help"
        AnswerInput("looktest")
        App.CallMain("BtnSaveLanguageAs_Click", Nothing, EventArgs.Empty)
        Assert.Contains("<ToolbarToc_Tooltip>Look help</ToolbarToc_Tooltip>", File.ReadAllText(lang))
        Assert.Equal({"looktest.xml", "Look help"}, {TooltipLanguageFile, F.TxtToolbarToc_Tooltip.Text})
        Dim items2 = F.MenuLanguage.ItemLinks.Select(Function(l) CType(l.Item, DevExpress.XtraBars.BarCheckItem))
        App.Click(items2.First(Function(i) CStr(i.Tag) <> "looktest"))
        Assert.NotEqual("Look help", F.TxtToolbarToc_Tooltip.Text)
        App.Click(items2.First(Function(i) CStr(i.Tag) = "looktest"))
        Assert.Equal({"looktest", "Look help"}, {TooltipLanguage, F.TxtToolbarToc_Tooltip.Text})
        F.TxtToolbarSound_Tooltip.Text = "Look sound"
        App.CallMain("BtnUpdateLanguage_Click", Nothing, EventArgs.Empty)
        Assert.Contains("<ToolbarSound_Tooltip>Look sound</ToolbarSound_Tooltip>", File.ReadAllText(lang))
        App.CallMain("btnDeleteLang_Click", Nothing, EventArgs.Empty)
        Assert.False(File.Exists(lang))
        Assert.NotEqual("looktest.xml", TooltipLanguageFile)
        F.XtraTabControl.SelectedTabPage = F.XtraTabFlash ' back from the language tab
    End Sub

    ' The option check items (ChkEmboss, ChkGlossyPages, ChkHardCover joined to
    ' ChkButton_CheckedChanged), sound (BtnSoundEnable), maximum zoom, zoom box position, font and size.
    <Fact>
    Sub ViewerOptionsFollowIntoXml()
        Dim dir As String = NewBook("options")
        App.Click(F.ChkEmboss)
        App.Click(F.ChkGlossyPages)
        App.Click(F.ChkHardCover)
        App.Click(F.ChkRightToLeft)
        App.Click(F.ChkZoomOnPageClick)
        Assert.Equal({"false", "true", "true", "true", "true"}, {Xml(dir, "EmbossedPages"), Xml(dir, "GlossyPages"), Xml(dir, "Hardcover"), Xml(dir, "RightToLeft"), Xml(dir, "ZoomOnPageClick")})
        App.Click(F.BtnSoundEnable)
        Assert.Equal({"false", "On"}, {Xml(dir, "SoundOn"), F.BtnSoundEnable.Caption})
        App.Click(F.BtnSoundEnable)
        Assert.Equal({"true", "Off"}, {Xml(dir, "SoundOn"), F.BtnSoundEnable.Caption})
        F.RepositoryItemTrackBar3.RaiseEditValueChanged(New DevExpress.XtraEditors.TrackBarControl With {.EditValue = 600}, EventArgs.Empty)
        Assert.Equal("600", Xml(dir, "zoomMax"))
        F.GalleryZoomBoxPosition.Gallery.RaiseItemClick(F.GalleryZoomBoxPosition.Gallery.Groups(0).Items(5))
        Assert.Equal({"middle", "right"}, {Xml(dir, "controlBoxVAlign"), Xml(dir, "controlBoxHAlign")})
        F.RGBiFont.Gallery.RaiseItemClick(F.RGBiFont.Gallery.Groups(0).Items(1))
        App.Click(F.BtnRefreshBook)
        Assert.Equal(F.RGBiFont.Gallery.Groups(0).Items(1).Hint, Xml(dir, "Fonts"))
        F.TxtFontSize.EditValue = "16"
        Assert.Equal("16", Xml(dir, "FontSize"))
    End Sub

    ' Viewer options rule: the XML writer maps zoom box positions 1 to 9 onto a 3x3 grid, row by row.
    <Theory>
    <InlineData(1, "top", "left"), InlineData(2, "top", "center"), InlineData(3, "top", "right")>
    <InlineData(4, "middle", "left"), InlineData(5, "middle", "center"), InlineData(6, "middle", "right")>
    <InlineData(7, "bottom", "left"), InlineData(8, "bottom", "center"), InlineData(9, "bottom", "right")>
    Sub ZoomBoxPositionGrid(ByVal pos As Integer, ByVal v As String, ByVal h As String)
        Dim dir As String = NewBook("zoombox" & pos)
        ZoomBoxPosition = pos
        App.CallMain("Maak_WebbookBinder_XML", False)
        Assert.Equal({v, h}, {Xml(dir, "controlBoxVAlign"), Xml(dir, "controlBoxHAlign")})
    End Sub

    ' Viewer options rule: right to left mirrors the table of contents targets (LastPage + 1 - page).
    <Fact>
    Sub RightToLeftMirrorsTableOfContents()
        Dim dir As String = NewBook("rtl")
        For i As Integer = 1 To 2 ' two pages, as an import of two portrait images leaves them
            Pagina(i, 1) = dir & "/pages/page000" & i & ".jpg"
            Pagina(i, 5) = "jpg"
        Next
        LastPage = 2
        Pagina(1, 3) = "Intro"
        App.CallMain("Maak_WebbookBinder_XML", False)
        Assert.Contains("<Link Name=""Intro"" TargetPage=""1"" />", File.ReadAllText(dir & "/resources/webbookbinder.xml"))
        App.Click(F.ChkRightToLeft)
        Assert.Contains("<Link Name=""Intro"" TargetPage=""2"" />", File.ReadAllText(dir & "/resources/webbookbinder.xml"))
    End Sub

    ' Issue 9 (Converter_Timer_Tick, ConverterProgressBar): the bar shows the pages converted;
    ' once conversion ends the timer stops and saving and importing come back.
    <Fact>
    Sub ConverterTimerRestoresSavingWhenDone()
        NewBook("converter")
        F.BtnSave.Enabled = False
        F.BtnImportPDF.Enabled = False
        F.Converter_Timer.Enabled = True
        Converting = True
        ConverterCounter = 3
        App.CallMain("Converter_Timer_Tick", Nothing, EventArgs.Empty)
        Assert.Equal({"3", "False", "True"}, {CStr(F.ConverterProgressBar.EditValue), F.BtnSave.Enabled.ToString(), F.Converter_Timer.Enabled.ToString()})
        Converting = False
        App.CallMain("Converter_Timer_Tick", Nothing, EventArgs.Empty)
        Assert.Equal({"False", "True", "True"}, {F.Converter_Timer.Enabled.ToString(), F.BtnSave.Enabled.ToString(), F.BtnImportPDF.Enabled.ToString()})
    End Sub
End Class
