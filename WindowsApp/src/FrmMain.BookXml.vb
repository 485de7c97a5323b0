' Writes the webbookbinder.xml settings file for the page-flip viewer from the form's controls and
' fields, and handles a few small UI events. Maak_WebbookBinder_XML builds the document by hand as
' text: one Settings element whose attributes come from checkboxes, edit values and colour and
' tooltip fields, then a PageOrder list and a TableOfContents, both built from the first LastPage
' rows of the Pagina array. Cleanup_pagina_array turns Nothing in a Pagina row's label and
' tear-off columns into "" and False, and is called both while writing and by ToonPreviewImages.
' The navigation buttons pass a keyword to TurnPage, and the logo picker stores the choice and
' calls Generate_Code("XML"). The drag handlers move bitmaps between picture boxes and share the
' naam field and the CtrlMask value.
Imports System.IO
Imports System.Drawing.Imaging

Partial Public Class FrmMain
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

    ''' <summary>
    ''' Writes the whole XML by string concatenation, so markup and attribute order depend entirely
    ''' on the Write calls below, where Chr(34) is the double quote and Chr(13) &amp; Chr(10) ends
    ''' each line. When Istemplate is True, the settings are written but the page list, table of
    ''' contents and closing tags are skipped, and the Finally block closes the writer.
    ''' </summary>
    Private Sub Maak_WebbookBinder_XML(Optional ByVal Istemplate As Boolean = False)
        ' Nothing is written unless the flash tab is visible.
        If XtraTabFlash.Visible = True Then
            ' Leaves before any file is opened when no book name is set, so an existing XML stays
            ' as it was.
            If BookName = Nothing Then Exit Sub
            Dim sw As StreamWriter = Nothing
            Try
                ' The False argument overwrites any existing file instead of appending, so every
                ' call rewrites the file from the start.
                sw = New StreamWriter(BookFilePath & "\resources\webbookbinder.xml", False)
                Dim PageName As String

                sw.Write("<?xml version=" + Chr(34) + "1.0" + Chr(34) + " encoding=" + Chr(34) + "utf-8" + Chr(34) + " standalone=" + Chr(34) + "yes" + Chr(34) + "?>" + Chr(13) + Chr(10))
                sw.Write("<PageflipDataSet>" + Chr(13) + Chr(10))
                ' Opens the Settings start tag. Every line from here to MinPagesBeforeFlip adds
                ' one more attribute to this same element, so each must stay in name="value" form;
                ' the tag is only closed by the ">" written with MinPagesBeforeFlip.
                sw.Write("<Settings " + "PageWidth=" + Chr(34) & JpgPageWidth & Chr(34) & " " + "PageHeight=" + Chr(34) & JpgPageHeight & Chr(34) & "" + Chr(13) + Chr(10))

                ' Tiled writes the background image flagged as tiled; otherwise a TileImage other
                ' than "none" or "" is written with Tiled false, and with no image only
                ' Image="none" is written. Only the file name is kept, under resources/.
                If Tiled Then
                    sw.Write("Tiled = " + Chr(34) + "true" + Chr(34) & "" & Chr(13) & Chr(10))
                    sw.Write("Image = " + Chr(34) + "resources/" & Path.GetFileName(TileImage) & Chr(34) & "" & Chr(13) & Chr(10))
                Else
                    If TileImage <> "none" And TileImage <> "" Then
                        sw.Write("Tiled = " + Chr(34) + "false" + Chr(34) & "" & Chr(13) & Chr(10))
                        sw.Write("Image = " + Chr(34) + "resources/" & Path.GetFileName(TileImage) & Chr(34) & "" & Chr(13) & Chr(10))
                    Else
                        sw.Write("Image = " + Chr(34) + "none" + Chr(34) & "" & Chr(13) & Chr(10))
                    End If
                End If
                ' When the CurrentPageControle flag is set, CurrentPage is reset to 0 once and the
                ' flag cleared, so the StartPage value written below is 0 only for this first call
                ' after the flag was set.
                If CurrentPageControle = True Then
                    CurrentPage = 0
                End If
                CurrentPageControle = False
                If ChkCenterSinglePage.Checked = True Then
                    sw.Write("CenterSinglePage = " + Chr(34) + "true" + Chr(34) & "" & Chr(13) & Chr(10))
                Else
                    sw.Write("CenterSinglePage = " + Chr(34) + "false" + Chr(34) & "" & Chr(13) & Chr(10))
                End If

                sw.Write("VerticalMode = " + Chr(34) + "false" + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("OffsetX = " + Chr(34) + "0" + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("OffsetY = " + Chr(34) + "0" + Chr(34) & "" & Chr(13) & Chr(10))

                If ChkZoomOnPageClick.Checked = True Then
                    sw.Write("ZoomOnPageClick = " + Chr(34) + "true" + Chr(34) & "" & Chr(13) & Chr(10))
                Else
                    sw.Write("ZoomOnPageClick = " + Chr(34) + "false" + Chr(34) & "" & Chr(13) & Chr(10))
                End If
                If ChkGlossyPages.Checked = True Then
                    sw.Write("GlossyPages = " + Chr(34) + "true" + Chr(34) & "" & Chr(13) & Chr(10))
                Else
                    sw.Write("GlossyPages = " + Chr(34) + "false" + Chr(34) & "" & Chr(13) & Chr(10))
                End If

                sw.Write("GradientFill = " + Chr(34) & GradientFill & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("GradientFillType = " + Chr(34) & GradientFillType & Chr(34) & "" & Chr(13) & Chr(10))
                ' Colour fields get a "0x" prefix here, so they should hold only the hex digits;
                ' the same holds for the other colour attributes below.
                sw.Write("GradientColor1 =  " + Chr(34) + "0x" & GradientColor1 & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("GradientColor2 = " + Chr(34) + "0x" & GradientColor2 & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("GradientAngle = " + Chr(34) & GradientAngle & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("GradientAlpha1 = " + Chr(34) & GradientAlpha1 & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("GradientAlpha2 = " + Chr(34) & GradientAlpha2 & Chr(34) & "" & Chr(13) & Chr(10))

                sw.Write("imageSmoothing = " + Chr(34) + "true" + Chr(34) & "" + Chr(13) + Chr(10))

                sw.Write("zoomMax = " + Chr(34) & TxtMaxZoomLevel.EditValue.ToString & Chr(34) & "" + Chr(13) + Chr(10)) 'Maximale zoompercentage
                sw.Write("zoomInitial = " + Chr(34) & TxtInitZoomPercentage.EditValue.ToString & Chr(34) & "" + Chr(13) + Chr(10)) 'Initiele zoompercentage

                sw.Write("imageHAlign = " + Chr(34) + "center" + Chr(34) & "" + Chr(13) + Chr(10))
                sw.Write("imageVAlign = " + Chr(34) + "top" + Chr(34) & "" + Chr(13) + Chr(10))
                ' Boolean values are written through LCase(...ToString), which turns
                ' "True"/"False" into the lowercase "true"/"false" the other attributes use.
                sw.Write("usePanButtons = " + Chr(34) & LCase(ChkZoomPanButtons.EditValue.ToString) & Chr(34) & "" + Chr(13) + Chr(10))
                sw.Write("useDragOption = " + Chr(34) + "true" + Chr(34) + "" + Chr(13) + Chr(10))
                sw.Write("controlBoxSpace = " + Chr(34) & TxtControlBoxMargin.EditValue.ToString & Chr(34) & "" + Chr(13) + Chr(10))

                ' ZoomBoxPosition picks a cell of a 3x3 grid read row by row: 1 to 3 top, 4 to 6
                ' middle, 7 to 9 bottom, each row going left, center, right. For example 6 gives
                ' middle/right. Any other value, including 0, falls back to top/left, the same as
                ' 1.
                Select Case ZoomBoxPosition
                    Case 1
                        sw.Write("controlBoxVAlign = " + Chr(34) + "top" + Chr(34) & "" + Chr(13) + Chr(10))
                        sw.Write("controlBoxHAlign = " + Chr(34) + "left" + Chr(34) & "" + Chr(13) + Chr(10))
                    Case 2
                        sw.Write("controlBoxVAlign = " + Chr(34) + "top" + Chr(34) & "" + Chr(13) + Chr(10))
                        sw.Write("controlBoxHAlign = " + Chr(34) + "center" + Chr(34) & "" + Chr(13) + Chr(10))
                    Case 3
                        sw.Write("controlBoxVAlign = " + Chr(34) + "top" + Chr(34) & "" + Chr(13) + Chr(10))
                        sw.Write("controlBoxHAlign = " + Chr(34) + "right" + Chr(34) & "" + Chr(13) + Chr(10))
                    Case 4
                        sw.Write("controlBoxVAlign = " + Chr(34) + "middle" + Chr(34) & "" + Chr(13) + Chr(10))
                        sw.Write("controlBoxHAlign = " + Chr(34) + "left" + Chr(34) & "" + Chr(13) + Chr(10))
                    Case 5
                        sw.Write("controlBoxVAlign = " + Chr(34) + "middle" + Chr(34) & "" + Chr(13) + Chr(10))
                        sw.Write("controlBoxHAlign = " + Chr(34) + "center" + Chr(34) & "" + Chr(13) + Chr(10))
                    Case 6
                        sw.Write("controlBoxVAlign = " + Chr(34) + "middle" + Chr(34) & "" + Chr(13) + Chr(10))
                        sw.Write("controlBoxHAlign = " + Chr(34) + "right" + Chr(34) & "" + Chr(13) + Chr(10))
                    Case 7
                        sw.Write("controlBoxVAlign = " + Chr(34) + "bottom" + Chr(34) & "" + Chr(13) + Chr(10))
                        sw.Write("controlBoxHAlign = " + Chr(34) + "left" + Chr(34) & "" + Chr(13) + Chr(10))
                    Case 8
                        sw.Write("controlBoxVAlign = " + Chr(34) + "bottom" + Chr(34) & "" + Chr(13) + Chr(10))
                        sw.Write("controlBoxHAlign = " + Chr(34) + "center" + Chr(34) & "" + Chr(13) + Chr(10))
                    Case 9
                        sw.Write("controlBoxVAlign = " + Chr(34) + "bottom" + Chr(34) & "" + Chr(13) + Chr(10))
                        sw.Write("controlBoxHAlign = " + Chr(34) + "right" + Chr(34) & "" + Chr(13) + Chr(10))
                    Case Else
                        sw.Write("controlBoxVAlign = " + Chr(34) + "top" + Chr(34) & "" + Chr(13) + Chr(10))
                        sw.Write("controlBoxHAlign = " + Chr(34) + "left" + Chr(34) & "" + Chr(13) + Chr(10))
                End Select

                sw.Write("MaxScale = " + Chr(34) + "300" + Chr(34) & "" + Chr(13) + Chr(10))

                ' The stage is sized for two facing pages plus 120 pixels of height. For example,
                ' 500x700 pages give BaseStageWidth 1000 and BaseStageHeight 820.
                sw.Write("BaseStageWidth = " + Chr(34) & JpgPageWidth * 2 & Chr(34) & "" + Chr(13) + Chr(10))
                sw.Write("BaseStageHeight = " + Chr(34) & JpgPageHeight + 120 & Chr(34) & "" + Chr(13) + Chr(10))
                sw.Write("AutoSize = " + Chr(34) + "true" + Chr(34) + "" + Chr(13) + Chr(10))

                If ChkScalable.Checked = True Then
                    sw.Write("PageScale = " + Chr(34) + "true" + Chr(34) + "" + Chr(13) + Chr(10))
                Else
                    sw.Write("PageScale = " + Chr(34) + "false" + Chr(34) + "" + Chr(13) + Chr(10))
                End If
                sw.Write("startAutoFlip = " + Chr(34) & LCase(ChkStartAutoFlip.Checked.ToString) & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("AutoFlipDefaultInterval = " + Chr(34) & BarAutoFlipInterval.EditValue & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("AutoFlipLooping = " + Chr(34) & LCase(ChkRepeatAutoflip.EditValue.ToString) & Chr(34) & "" & Chr(13) & Chr(10))

                ' CurrentPage is written as is, after the possible reset to 0 above.
                sw.Write("StartPage = " + Chr(34) & CurrentPage & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("Hardcover = " + Chr(34) & LCase(ChkHardCover.Checked.ToString) & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("RightToLeft = " + Chr(34) & LCase(ChkRightToLeft.Checked.ToString) & Chr(34) & "" & Chr(13) & Chr(10))

                sw.Write("Hardpage = " + Chr(34) + "false" + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("LargeCover = " + Chr(34) & LCase(ChkOversized.Checked.ToString) & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("LargeCoverTopOversize = " + Chr(34) & TxtOversizedTop.EditValue.ToString & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("LargeCoverSideOversize = " + Chr(34) & TxtOversizedSide.EditValue.ToString & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("HcoverAngle = " + Chr(34) + "-30" + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ClickArea=" + Chr(34) + "64" + Chr(34) + " AutoFlipArea=" + Chr(34) + "56" + Chr(34) + "" + Chr(13) + Chr(10))
                sw.Write("GotoPageSpeed=" + Chr(34) + "2" + Chr(34) + " MousePursuitSpeed=" + Chr(34) + "5" + Chr(34) + " OnReleaseSpeed=" + Chr(34) + "3" + Chr(34) + "" + Chr(13) + Chr(10))
                'Dragteken snelheden

                sw.Write("FlippingEnabled = " + Chr(34) + "true" + Chr(34) & "" & Chr(13) & Chr(10))

                sw.Write("TransparencyEnabled = " + Chr(34) + "true" + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("TransparencyActivePage = " + Chr(34) + "true" + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolBarHeight = " + Chr(34) & ToolBarHeight & Chr(34) & "" & Chr(13) & Chr(10))

                sw.Write("EmbossedPages = " + Chr(34) & LCase(ChkEmboss.Checked.ToString) & Chr(34) & "" & Chr(13) & Chr(10))

                sw.Write("TearDistance = " + Chr(34) + "80" + Chr(34) & "" & Chr(13) & Chr(10))
                ' Only the PDF's file name is kept, under pdf/, so the PDF is looked up in that
                ' folder relative to the book.
                sw.Write("PDFlink = " + Chr(34) & "pdf/" & Path.GetFileName(PDF_File) & Chr(34) & "" & Chr(13) & Chr(10))
                ' Arrows is only written when the checkbox is on; otherwise the attribute is left
                ' out entirely rather than set to false.
                If ChKArrows.Checked = True Then
                    sw.Write("Arrows = " + Chr(34) + "true" + Chr(34) & "" & Chr(13) & Chr(10))
                End If


                sw.Write("IndexBackColor = " + Chr(34) + "0x" + IndexBackColor + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarBackColor = " + Chr(34) + "0x" + ToolBarColor + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarAlpha = " + Chr(34) & ToolBarAlpha.ToString & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarToc = " + Chr(34) & LCase(ChkToolbarToc.Down.ToString) & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarFullScreen = " + Chr(34) & LCase(ChkToolbarFullScreen.Down.ToString) & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarSound = " + Chr(34) & LCase(ChkToolbarSound.Down.ToString) & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ZoomLoadingText = " + Chr(34) & "..." + Chr(34) & "" & Chr(13) & Chr(10))

                ' For right-to-left books the tooltip texts are swapped in pairs: the Last button
                ' shows the First text, Next shows Previous, and the reverse. The left-to-right
                ' branch writes each text under its own name.
                If ChkRightToLeft.Checked = True Then
                    sw.Write("ToolbarLast_Tooltip = " + Chr(34) & ToolbarFirst_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))
                    sw.Write("ToolbarNext_Tooltip = " + Chr(34) & ToolbarPrevious_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))

                    sw.Write("ToolbarFirst_Tooltip = " + Chr(34) & ToolbarLast_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))
                    sw.Write("ToolbarPrevious_Tooltip =" + Chr(34) & ToolbarNext_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))

                Else
                    sw.Write("ToolbarLast_Tooltip = " + Chr(34) & ToolbarLast_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))
                    sw.Write("ToolbarNext_Tooltip = " + Chr(34) & ToolbarNext_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))

                    sw.Write("ToolbarFirst_Tooltip = " + Chr(34) & ToolbarFirst_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))
                    sw.Write("ToolbarPrevious_Tooltip =" + Chr(34) & ToolbarPrevious_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))
                End If

                sw.Write("ToolbarFirstLast = " + Chr(34) & LCase(ChkToolbarFirstLast.Down.ToString) & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarNextPrevious = " + Chr(34) & LCase(ChkToolbarNextPrevious.Down.ToString) & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarZoom = " + Chr(34) & LCase(ChkToolbarZoom.Down.ToString) & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarPrint = " + Chr(34) & LCase(ChkToolbarPrint.Down.ToString) & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("toolbarSkinName= " + Chr(34) & LCase(SkinName) & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarAutoflip = " + Chr(34) & LCase(ChkToolbarAutoflip.Down.ToString) & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarPDF = " + Chr(34) & LCase(ChkToolbarPDF.Down.ToString) & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarIndex = " + Chr(34) & LCase(ChkToolbarIndex.Down.ToString) & Chr(34) & "" & Chr(13) & Chr(10))

                sw.Write("ToolbarToc_Tooltip = " + Chr(34) & ToolbarToc_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarFullScreen_Tooltip = " + Chr(34) & ToolbarFullScreen_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarSound_Tooltip = " + Chr(34) & ToolbarSound_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarPrintLeft_Tooltip = " + Chr(34) & ToolbarPrintLeft_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarZoomLeft_Tooltip = " + Chr(34) & ToolbarZoomLeft_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarZoomRight_Tooltip = " + Chr(34) & ToolbarZoomRight_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarPrintRight_Tooltip = " + Chr(34) & ToolbarPrintRight_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarAutoPlayStart_Tooltip = " + Chr(34) & ToolbarAutoPlayStart_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarAutoPlayStop_Tooltip = " + Chr(34) & ToolbarAutoPlayStop_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarPDF_Tooltip = " + Chr(34) & ToolbarPDF_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarIndex_Tooltip = " + Chr(34) & ToolbarIndex_Tooltip & Chr(34) & "" & Chr(13) & Chr(10))

                sw.Write("ToolbarMargin = " + Chr(34) + "10" + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolbarNumbers = " + Chr(34) & LCase(ChkToolbarNumbers.Down.ToString) & Chr(34) & "" & Chr(13) & Chr(10))

                sw.Write("ToolbarPageText = " + Chr(34) & ToolbarPageText & Chr(34) & "" & Chr(13) & Chr(10))


                ' A hidden logo still writes the Logo attribute, but with just the "resources/"
                ' folder and no file name.
                If ChkHideLogo.Checked = False Then
                    sw.Write("Logo = " + Chr(34) + "resources/" & TxtLogo.Text & Chr(34) & "" & Chr(13) & Chr(10))
                Else
                    sw.Write("Logo = " + Chr(34) + "resources/" + Chr(34) & "" & Chr(13) & Chr(10))
                End If
                sw.Write("LogoXOffset = " + Chr(34) & TxtLogoXOffset.EditValue.ToString & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("LogoYOffset = " + Chr(34) & TxtLogoYOffset.EditValue.ToString & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("LogoPosition = " + Chr(34) & LogoPosition & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("LogoURL = " + Chr(34) & TxtUrlLogo.EditValue & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("LogoTarget = " + Chr(34) & TxtLogoUrlTarget.EditValue & Chr(34) & "" & Chr(13) & Chr(10))
                ' SoundOn is followed by an extra empty line; inside the start tag this is only
                ' whitespace between attributes.
                sw.Write("SoundOn = " + Chr(34) & LCase(SoundEnabled.ToString) & Chr(34) & "" & Chr(13) & Chr(10) & Chr(13) & Chr(10))

                sw.Write("ToolTipsColour = " + Chr(34) + "0x" + ToolTipColor + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ToolTipsAlpha = " + Chr(34) & ToolTipAlpha.ToString & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ShowToolTips = " + Chr(34) & LCase(ChkToolbarTooltips.EditValue.ToString) & Chr(34) & "" & Chr(13) & Chr(10))
                ' The same background and foreground colours are reused below for the thumbnail
                ' border and its hover colour.
                sw.Write("BackgroundColour = " + Chr(34) + "0x" + Achtergrondkleur + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ForeColour = " + Chr(34) + "0x" + Voorgrondkleur + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ButtonColour = " + Chr(34) + "0x" + ButtonColor + Chr(34) & "" & Chr(13) & Chr(10))

                sw.Write("Fonts = " + Chr(34) & Lettertype & Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("FontSize = " + Chr(34) & FontSize & Chr(34) & "" & Chr(13) & Chr(10))

                sw.Write("ZoomAreaWidth = " + Chr(34) + "760" + Chr(34) + "" + Chr(13) + Chr(10))

                sw.Write("ZoomAreaHeight = " + Chr(34) + "480" + Chr(34) & "" & Chr(13) & Chr(10))


                sw.Write("ZoomFollowSpeed = " + Chr(34) + "5" + Chr(34) & "" & Chr(13) & Chr(10))

                If ChkToolbarBellow.Checked = True Then
                    sw.Write("ToolBarPosition = " + Chr(34) + "BOTTOM" + Chr(34) + "" + Chr(13) + Chr(10))
                Else
                    sw.Write("ToolBarPosition = " + Chr(34) + "TOP" + Chr(34) + "" + Chr(13) + Chr(10))
                End If

                sw.Write("ThumbnailsEnabled = " + Chr(34) + "true" + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ThumbnailsOnEachSide = " + Chr(34) + "false" + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ThumbnailsOnFacingPages = " + Chr(34) + "true" + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ThumbnailMargin = " + Chr(34) + "0" + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ThumbnailPadding = " + Chr(34) + "20" + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ThumbnailBorderWidth = " + Chr(34) + "2" + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ThumbnailBorderColor = " + Chr(34) + "0x" + Achtergrondkleur + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("ThumbnailBorderHoverColor = " + Chr(34) + "0x" + Voorgrondkleur + Chr(34) & "" & Chr(13) & Chr(10))

                sw.Write("MouseHandler = " + Chr(34) + "true" + Chr(34) & "" & Chr(13) & Chr(10))
                sw.Write("FlipBeforeLoaded = " + Chr(34) + "false" + Chr(34) & "" & Chr(13) & Chr(10))
                ' The ">" written after this attribute closes the Settings start tag; Sounds is
                ' then written as a child element and Settings is closed right after it.
                sw.Write("MinPagesBeforeFlip = " + Chr(34) + "3" + Chr(34) & ">" & Chr(13) & Chr(10))
                sw.Write("<Sounds ")
                sw.Write("EffectVolume=" + Chr(34) + "25" + Chr(34) + "" + Chr(13) + Chr(10))
                ' The three sound files are fixed names under resources/, whatever the book's
                ' settings.
                sw.Write("Start = " + Chr(34) + "resources/pf1.mp3" + Chr(34) & " End=" & Chr(34) & "resources/pf2.mp3" & Chr(34) & " TearOff=" & Chr(34) & "resources/pf3.mp3" & Chr(34) & " />" & Chr(13) & Chr(10))
                sw.Write("</Settings>" & "" & Chr(13) & Chr(10))

                sw.Write("<PageOrder>" & "" & Chr(13) & Chr(10))
                ' Page rows 1 to LastPage of Pagina are read: column 1 is the page file path,
                ' column 3 the label text, column 4 the tear-off flag and column 5 the type, where
                ' "jpg" picks a .jpg zoom file and anything else a .swf.
                If Istemplate <> True Then
                    For t As Integer = 1 To LastPage
                        ' Only the file name is kept; the viewer finds it under pages/.
                        PageName = Path.GetFileName(Pagina(t, 1))
                        ' The wait page is swapped for its swf counterpart, which gets the page
                        ' size through the query string. For example, 500x700 pages give
                        ' "waitpage.swf?PH=700&PW=500" (written with &amp;).
                        If PageName = "waitpage.jpg" Then
                            PageName = "waitpage.swf?PH=" & JpgPageHeight & "&amp;PW=" & JpgPageWidth
                        End If

                        sw.Write("<PageData PageFile=" + Chr(34) + "pages/" & PageName & Chr(34) + " ")
                        If Pagina(t, 5) = "jpg" Then
                            sw.Write(" LargeFile=" + Chr(34) + "zoompages/" & Path.GetFileNameWithoutExtension(Pagina(t, 1)) & ".jpg" & Chr(34) + " ")
                        Else
                            sw.Write(" LargeFile=" + Chr(34) + "zoompages/" & Path.GetFileNameWithoutExtension(Pagina(t, 1)) & ".swf" & Chr(34) + " ")
                        End If
                        ' Called before column 4 is read, so an unset tear-off flag is False and
                        ' an unset label is "" for the tests below and for the table of contents
                        ' loop.
                        Cleanup_pagina_array(t)
                        'If page has tearAway ability...
                        If Pagina(t, 4) = False Then
                            sw.Write(" TearOff=" + Chr(34) + "false" + Chr(34) + " ")
                        Else
                            sw.Write(" TearOff=" + Chr(34) + "true" + Chr(34) + " ")
                        End If

                        ' PageName is the 1-based position in the list, not the file name.
                        sw.Write(" PageName=" + Chr(34) & t & Chr(34) + " ")
                        If Pagina(t, 3) <> "" Then
                            ' A page with a label gets a Label of "Page" plus its number, not the
                            ' label text itself; the text goes into the table of contents.
                            sw.Write(" Label=" + Chr(34) + "Page" & t & "" + Chr(34) + " ")
                        End If


                        sw.Write(" />" & Chr(13) & Chr(10))
                    Next
                    'Als "wachtige" even blanco pagina toevoegen
                    If EvenAantalPaginas = False And LastPage <> 0 Then
                        sw.Write("<PageData PageFile=" + Chr(34) + "pages/blancpage.jpg" + Chr(34) + " />")
                    End If
                    ' With no pages at all, four blank pages are listed, blancpage.swf is copied
                    ' from the application's attributes folder if missing, and a white
                    ' blancpage.jpg the size of one page is drawn and saved into the page folder.
                    If LastPage = 0 Then
                        For t As Integer = 0 To 3
                            sw.Write("<PageData PageFile=" + Chr(34) + "pages/blancpage.jpg" + Chr(34) + " />")
                        Next
                        If Not My.Computer.FileSystem.FileExists(BookFilePath & PageDir & "\blancpage.swf") Then
                            FileCopy(Application.StartupPath & "\attributes\blancpage.swf", BookFilePath & PageDir & "\blancpage.swf")
                        End If
                        Dim bmp As New System.Drawing.Bitmap(JpgPageWidth, JpgPageHeight)
                        Dim g As Graphics = System.Drawing.Graphics.FromImage(bmp)
                        g.Clear(Color.White)
                        ' The save path has its backslashes replaced by forward slashes; Windows
                        ' accepts both separators.
                        bmp.Save((BookFilePath & PageDir & "\blancpage.jpg").Replace("\", "/"), ImageFormat.Jpeg)
                        g.Dispose()
                        bmp.Dispose()


                    End If
                    sw.Write("</PageOrder>" & "" & Chr(13) & Chr(10))
                    sw.Write("<TableOfContents>" & "" & Chr(13) & Chr(10))
                    ' SecurityElement.Escape replaces the XML special characters in the title and
                    ' in link names; the other values in this file are written without escaping.
                    sw.Write("<Title Name= " & Chr(34) & Security.SecurityElement.Escape(TOC_Title) & Chr(34) & " />" & Chr(13) & Chr(10))
                    ' Tracks whether any page had a label, so the numbered fallback list below is
                    ' only written when none did.
                    Dim linkgevonden As Boolean = False
                    For t As Integer = 1 To LastPage
                        If Pagina(t, 3) <> "" And Pagina(t, 3) <> Nothing Then
                            linkgevonden = True
                            If ChkRightToLeft.Checked <> True Then
                                sw.Write("<Link Name=" + Chr(34) & Security.SecurityElement.Escape(Pagina(t, 3)) & Chr(34) + " TargetPage=" + Chr(34) & t & Chr(34) + " />" & Chr(13) & Chr(10))
                            Else
                                ' Right-to-left books number pages from the other end. For
                                ' example, with LastPage 10 the label on page 3 targets page 10 +
                                ' 1 - 3 = 8.
                                sw.Write("<Link Name=" + Chr(34) & Security.SecurityElement.Escape(Pagina(t, 3)) & Chr(34) + " TargetPage=" + Chr(34) & LastPage + 1 - t & Chr(34) + " />" & Chr(13) & Chr(10))
                            End If
                        End If
                    Next
                    ' Without any labels, the table of contents lists every page under its own
                    ' number, e.g. Name="4" TargetPage="4".
                    If linkgevonden <> True Then
                        For t As Integer = 1 To LastPage
                            sw.Write("<Link Name=" + Chr(34) & t & Chr(34) + " TargetPage=" + Chr(34) & t & Chr(34) + " />" & Chr(13) & Chr(10))
                        Next
                    End If
                    sw.Write("</TableOfContents>" & "" & Chr(13) & Chr(10))
                    sw.Write("</PageflipDataSet>" & Chr(13) & Chr(10))
                    ' Setting sw to Nothing after closing keeps the Finally block from closing it
                    ' a second time.
                    sw.Close()
                    sw = Nothing
                End If
            Catch ex As Exception
                ' Errors are only reported in a message box; the file may then hold the part
                ' written before the failure.
                MsgBox("Error while writing: " & BookFilePath & "resources\webbookbinder.xml" & vbCrLf & ex.Message)
            Finally
                ' Closes the writer whenever it is still open, which covers an exception and the
                ' template case.
                If sw IsNot Nothing Then sw.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Each navigation button only passes a keyword to TurnPage: "Last", "First", "-1" or "+1".
    ''' </summary>
    Private Sub BtnLaatstePagina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnLaatstePagina.Click
        TurnPage("Last")
    End Sub

    Private Sub BtnEerstePagina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnEerstePagina.Click
        TurnPage("First")
    End Sub

    Private Sub BtnVorigePagina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVorigePagina.Click
        TurnPage("-1")
    End Sub

    Private Sub BtnVolgendePagina_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnVolgendePagina.Click
        TurnPage("+1")
    End Sub
    ''' <summary>
    ''' Lets the user pick a logo image, remembers its folder for next time, shows the logo and
    ''' unhides it, then regenerates the XML so the new logo is written at once.
    ''' </summary>
    Private Sub BtnPickLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnPickLogo.ItemClick
        Dim openFD As New OpenFileDialog()
        ' The dialog lists only these extensions, in both cases (Mono matches them case-sensitively).
        openFD.Filter = "Image Files(*.jpg;*.gif;*;*.png;*.bmp;*.tiff)|" & "*.JPG;*.GIF;*.PNG;*.BMP;*.TIFF;*.jpg;*.gif;*.png;*.bmp;*.tiff"
        ' Starts in the folder saved by the last pick; that folder is saved to the settings right
        ' after a pick is confirmed.
        openFD.InitialDirectory = My.Settings.DefaultLogoDir
        If openFD.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.DefaultLogoDir = Path.GetDirectoryName(openFD.FileName)
            My.Settings.Save()
            ' The file name without extension plus the extension is the file name alone; the Logo
            ' attribute writes it under resources/.
            TxtLogo.Text = Path.GetFileNameWithoutExtension(openFD.FileName) & Path.GetExtension(openFD.FileName)
            LoadLogo(openFD.FileName)
            ChkHideLogo.Checked = False
            Generate_Code("XML")
        End If
    End Sub
    ''' <summary>
    ''' Handles clicks on both labels: hides the background colour panel, then shows the monitor
    ''' settings form.
    ''' </summary>
    Private Sub MonitorMerk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LblMonitorMerk.Click, LblResolutie.Click
        PnlAchtergrondKleur.Visible = False
        FrmMonitorSettings.Show()
    End Sub

    ''' <summary>
    ''' Adds page a's image to Gallery1 as one thumbnail and normalizes that Pagina row. The item
    ''' size follows the page's aspect ratio, scaled by ThumbNailPercent. For example, a 1000x1400
    ''' original with OverzichtThumbnailWidth 100 and 50 percent gives items 50 wide and 1400 * 0.1
    ''' * 0.5 = 70 high.
    ''' </summary>
    Private Sub ToonPreviewImages(ByVal a As Integer)
        Gallery1.ItemHeight = (OriginalFileHeight * (OverzichtThumbnailWidth / OriginalFileWidth) * ThumbNailPercent / 100)
        Gallery1.ItemWidth = (OverzichtThumbnailWidth * ThumbNailPercent / 100)
        Dim myGalleryItem1 As New Elegant.Ui.GalleryItem()
        ' The path has its backslashes replaced by forward slashes before loading, and the image
        ' is read from disk on every call.
        myGalleryItem1.Image = Image.FromFile(Pagina(a, 1).Replace("\", "/"))
        Gallery1.Items.Add(myGalleryItem1)
        Cleanup_pagina_array(a)
    End Sub

    ''' <summary>
    ''' Gives a Pagina row defined defaults: an unset label (column 3) becomes "" and an unset
    ''' tear-off flag (column 4) becomes False. The parameter has no declared type, so it is passed
    ''' as Object.
    ''' </summary>
    Private Sub Cleanup_pagina_array(ByVal a)
        If Pagina(a, 3) = Nothing Then
            Pagina(a, 3) = ""
        End If
        If Pagina(a, 4) = Nothing Then
            Pagina(a, 4) = False
        End If
    End Sub
    ''' <summary>
    ''' Starts dragging the picture box's image on a left click, allowing copy or move. The form
    ''' handle is stored in naam first, so Dropper_DragDrop can show it later.
    ''' </summary>
    Private Sub PreviewImage_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        naam = Me.Handle
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            Dim image_selected As PictureBox = DirectCast(sender, PictureBox)
            ' An empty picture box starts no drag.
            If image_selected.Image IsNot Nothing Then
                image_selected.DoDragDrop(image_selected.Image, DragDropEffects.Copy Or DragDropEffects.Move)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Accepts only bitmap data and highlights the target; the drop effect follows the Ctrl key,
    ''' copy when held and move otherwise.
    ''' </summary>
    Private Sub Dropper_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        If e.Data.GetDataPresent(DataFormats.Bitmap) Then
            ' sender is Object, so BackColor is set late-bound; this needs Option Strict Off. The
            ' highlight is reset to DimGray in DragLeave or DragDrop.
            sender.backcolor = Color.DodgerBlue
            If (e.KeyState And CtrlMask) = CtrlMask Then
                'The CTRL key is pressed, so allow copy
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.Move
            End If
        Else
            ' Any non-bitmap data is refused, and the target keeps its colour.
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Puts the dropped bitmap into the target picture box and removes the highlight.
    ''' </summary>
    Private Sub Dropper_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs)
        Dim drop_pic As PictureBox = DirectCast(sender, PictureBox)
        drop_pic.Image = DirectCast(e.Data.GetData(DataFormats.Bitmap), Bitmap)
        ' DragLeave does not follow a drop, so the highlight is reset here.
        sender.backcolor = Color.DimGray
        ' CtrlMask is the Ctrl bit of KeyState, the same test DragEnter uses, so this branch runs
        ' for a move drop only.
        If (e.KeyState And CtrlMask) <> CtrlMask Then
            ' Shows the target control's name, then the value PreviewImage_MouseDown stored in
            ' naam.
            MsgBox(sender.name)
            MsgBox(naam)
        End If
    End Sub
    ''' <summary>
    ''' Resets the highlight set in Dropper_DragEnter when the drag leaves without dropping.
    ''' </summary>
    Private Sub Dropper_DragLeave(ByVal sender As Object, ByVal e As System.EventArgs)
        sender.backcolor = Color.DimGray
    End Sub



    ''' <summary>
    ''' The New menu item only calls NewBook.
    ''' </summary>
    Private Sub NewToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles NewToolStripMenuItem.Click
        NewBook()
    End Sub

End Class
