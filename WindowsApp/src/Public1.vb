' Holds the application's shared state as module-level globals, which the forms read and write
' directly: folder paths, the page table, colours as hex strings, tooltip texts and layout sizes.
' Beside them sit helpers for several jobs: loading a background image without keeping its file
' locked, creating or recreating folders, and fixing a form over the main window's panel. Others
' apply a reversible character shift, convert colours, derive a registration key from an
' application key and a user name, and open a compiled help file through the HTML Help API.
Imports System.IO
Module Public1
    ''' <summary>
    ''' Evaluated once when the module initialises; it points to a subfolder of the machine-wide
    ''' application data folder, which all users share.
    ''' </summary>
    Public DataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData) & "\Syranor\Webbookbinder"
    ''' <summary>
    ''' Default alphabet for CreateKey: each key character is picked from this string, so its length
    ''' (10) sets the range of the modulo step.
    ''' </summary>
    Public Const Valid_Characters As String = "0123456789"
    Public Const Default_Format As String = "&&&&-&&&&-&&&&-&&&&"
    Public Const Encrypt_Key As String = "ENCRYPT_KEY_PLACEHOLDER"
    Public IsBeta As Boolean = False
    Public RefreshCount As Integer
    Public ToolBarHeight As Integer = 90
    Public PageToConvert As Integer
    Public c As System.Drawing.Color
    Public pic As Bitmap
    Public PDF_File As String
    Public Logo_File As String
    Public BookProperties As Settings
    Public LanguageProperties As Settings
    Public PickerControl As DevExpress.XtraBars.BarEditItem
    Public BookFilePath As String
    Public BookRootPath As String
    Public BookName As String
    Public UrlLogo As String
    Public XML_Tooltips As Settings  'Collectie waarin alle tooltips worden weergegeven

    Public EvenAantalPaginas As Boolean
    Public XMLIntroText As String
    Public TileImage As String
    Public Const CtrlMask As Byte = 8

    Public naam As Object
    Public ThumbNailSelectedNaam As String
    Public ThumbNailselectedIndex As Integer
    Public ResourceSourcePath As String
    Public SkinPath As String
    Public BookDir As String
    Public PagePath As String
    Public ZoomPath As String
    Public LogoPath As String
    Public PrintPath As String
    Public ResourcePath As String
    Public LanguagePath As String
    Public ScreenSaverTester As String
    Public ScreensaverTeller As Integer
    Public UitvoerText As String
    Public Result As String
    Public OriginalFileWidth As Integer
    Public OriginalFileHeight As Integer
    Public HSchermverhouding As Double
    Public VSchermVerhouding As Double
    Public m_Bitmap As Bitmap
    Public Achtergrondkleur As String
    Public Voorgrondkleur As String
    Public ButtonColor As String
    Public ToolBarColor As String
    Public ToolTipColor As String
    Public OldButtonColor As String
    Public OldAchtergrondKleur As String
    Public OldVoorgrondKleur As String
    Public OldToolbarColor As String
    Public OldTooltipColor As String
    Public ColorArray() As String
    Public debugteller As Integer
    Public FlashPageFlipTarget As Integer
    Public FlashPageFlipTargetEnd As Integer
    Public Bookhaschanges As Boolean
    Public WebBookDir As String
    Public BookDirName As String
    Public ClickedCancel As Boolean
    Public ToolbarTag As String
    Public TemplateName As String
    Public MainPath As String
    Public CurrentPageControle As Boolean
    Public ZoomBoxPosition As Integer = 1
    Public Teller As Integer = 0
    Public LogoPosition As String = "TC"
    Public GradientFill As String = "false"
    Public GradientFillType As String = "radial"
    Public GradientColor1 As String = "FFFFFF"
    Public GradientColor2 As String = "FFFFFF"
    Public GradientAngle As Integer = 90
    Public GradientAlpha1 As Integer = 25
    Public GradientAlpha2 As Integer = 75
    Public TrialVersion As Boolean = True
    Public MonitorWidth As Integer = 1024
    Public MonitorHeight As Integer = 768
    ''' <summary>
    ''' Rows run 0 to 9999 and columns 0 to 6. FrmTransformer reads rows 1 to LastPage and treats
    ''' column 1 as a path whose file name it looks up under ZoomPath.
    ''' </summary>
    Public Pagina(9999, 6) As String
    Public FTPServers(2, 1) As String
    Public PaginaVolgorde(20) As String
    Public CurrentPage As Integer = 1
    Public LastPage As Integer = 0
    Public OldLastpage As Integer = 1
    Public FontSize As Integer = 11
    Public HardCover As Boolean = False
    Public TOC_Title As String = "Table of Contents"
    Public Tiled As Boolean = False
    Public SoundEnabled As Boolean = True
    Public FromFlash As Boolean = False
    Public Converting As Boolean = False
    Public ConverterCounter As Integer = 0
    Public EmptyBook As Boolean = True
    Public SkinName As String = Nothing
    Public ZoompageDir As String = "zoompages"
    Public PrintDir As String = "pdf"
    Public PageDir As String = "pages"
    Public LogoDir As String = "resources"
    Public ResourceDir As String = "resources"
    Public ThumbNails As String = "thumbs"
    Public FTPServerXMLFile As String = "\FTPServers.xml"
    Public ColorSchemeXMLFile As String = "\ColorScheme.wbdc"
    Public ColorSchemeXMLFile_User As String = "User Defined.wbdc"
    Public MaximumThumbNailHeight As Integer = 300
    Public MaximumThumbNailWidth As Integer = 225
    Public MaxDestinationWidth As Integer = 500
    Public MaxDestinationHeight As Integer = 600
    Public JpgPageWidth As Integer = 500
    Public JpgPageHeight As Integer = 600
    Public OverzichtThumbnailWidth As Integer = 132
    Public OverzichtThumbnailHeight As Integer = 166
    Public ThumbNailPercent As Integer = 25
    Public IsPrepared As Boolean = False
    Public StillLoading As Boolean = True
    ''' <summary>
    ''' Colour settings here are six-digit hexadecimal strings with no prefix.
    ''' </summary>
    Public IndexBackColor As String = "FFFFFF"
    Public OldIndexBackColor As String = "FFFFFF"
    Public DefaultIndexBackColor As String = "FFFFFF"
    Public DefaultAchtergrondkleur As String = "5D7AAD"
    Public DefaultVoorgrondkleur As String = "DDDDDD"
    Public DefaultButtonColor As String = "5D7AAD"
    Public DefaultToolBarColor As String = "AAAAAA"
    Public DefaultTooltipColor As String = "000000"
    Public DefaultTooltipLanguageFile As String = "english.xml"
    Public TooltipLanguageFile As String = "english.xml"
    Public ColorSwapNumber As Integer = 1
    Public ToolBarAlpha As Integer = 100
    Public ToolTipAlpha As Integer = 100
    Public TooltipLanguage As String = "English"
    Public ToolbarToc_Tooltip As String = "How to use this book"
    Public ToolbarFullScreen_Tooltip As String = "Toggle full screen mode"
    Public ToolbarSound_Tooltip As String = "Toggle sound on/off"
    Public ToolbarFirst_Tooltip As String = "Goto first page"
    Public ToolbarPrintLeft_Tooltip As String = "Print left page"
    Public ToolbarZoomLeft_Tooltip As String = "Zoom left page"
    Public ToolbarPrevious_Tooltip As String = "Previous page"
    Public ToolbarNext_Tooltip As String = "Goto next page"
    Public ToolbarZoomRight_Tooltip As String = "Zoom right page"
    Public ToolbarPrintRight_Tooltip As String = "Print right page"
    Public ToolbarLast_Tooltip As String = "Goto last page"
    Public ToolbarAutoPlayStart_Tooltip As String = "Start autoflip"
    Public ToolbarAutoPlayStop_Tooltip As String = "Stop autoflip"
    Public ToolbarPDF_Tooltip As String = "Download PDF of this book"
    Public ToolbarIndex_Tooltip As String = "Show indexpages"
    Public ToolbarPageText As String = "Page"
    Public AlternativeText As String = "Please install flash player first"
    Public PickForBackground As Boolean = False
    Public PickForForecolor As Boolean = False
    Public PickForIndexBackcolor As Boolean = False
    Public Defaulttip As String = "Help & tips ..."
    Public HelpLabels As New Hashtable
    Public WaitForFlash As Boolean = False
    Public flashsequence As Boolean = False
    Public ZoompageType As String = "swf"
    Public ColorLabels As New SortedList
    Public Lettertype As String = "Verdana"
    Public LastUsedPageNumber As Integer = 0
    Public NumberOfDeletedPages As Integer = 0
    Public DoNothing As Boolean = False
    Public watcher As New FileSystemWatcher
    ''' <summary>
    ''' Copies the file's image into a new bitmap kept in m_Bitmap and assigns it through late
    ''' binding, so DestinationObject must have a backgroundimage property at run time. Drawing into
    ''' a copy lets the file-backed bitmap be disposed at the end, which releases the lock on the
    ''' file.
    ''' </summary>
    Public Sub LoadBackImg(ByVal file_name As String, ByVal DestinationObject As Object)
        ' Only one background bitmap is kept at a time; the one it replaces is disposed here.
        If Not (m_Bitmap Is Nothing) Then m_Bitmap.Dispose()

        Dim bm As New Bitmap(file_name)
        m_Bitmap = New Bitmap(bm.Width, bm.Height)
        Dim gr As Graphics = Graphics.FromImage(m_Bitmap)
        gr.DrawImage(bm, 0, 0)
        gr.Dispose()
        DestinationObject.backgroundimage = m_Bitmap
        bm.Dispose()

    End Sub
    ''' <summary>
    ''' Makes sure Dir exists and returns False only when creating it fails, after showing a message
    ''' box. With Delete set, the folder is first removed with all its contents. A failed delete is
    ''' ignored, so the folder can remain with its old files and the function still returns True.
    ''' </summary>
    Public Function Maakdirectory(ByVal Dir As String, _
        Optional ByVal Delete As Boolean = False) As Boolean
        If Delete = True Then
            If Directory.Exists(Dir) = True Then
                Try
                    My.Computer.FileSystem.DeleteDirectory(Dir, FileIO.DeleteDirectoryOption.DeleteAllContents)
                Catch
                    ' skip
                End Try
            End If
        End If
        If Directory.Exists(Dir) = False Then
            Try
                Directory.CreateDirectory(Dir)
            Catch
                MsgBox("Error creating directory: " & Dir)
                Return False
            End Try
        End If
        Return True
    End Function
    Public Sub Positioneer_Logo()

    End Sub
    ''' <summary>
    ''' Calls ShowBookonMonitor with False and then with True, in that order.
    ''' </summary>
    Public Sub Positioneer_Paginas()
        ShowBookonMonitor(False)
        ShowBookonMonitor(True)
    End Sub
    ''' <summary>
    ''' Places scherm over FrmMain's background panel: its position is FrmMain.Monitor's offset plus
    ''' the panel's, plus 22 pixels downward. Its size is the panel's size with 2 extra pixels of
    ''' height. Equal minimum and maximum sizes fix that size; a 600×400 panel gives a 600×402 form.
    ''' </summary>
    Public Sub PositioneerInMonitor(ByVal scherm As Form)
        Dim hoogte As Integer = FrmMain.PnlAchtergrondKleur.Height + 2
        Dim breedte As Integer = FrmMain.PnlAchtergrondKleur.Width
        scherm.Left = FrmMain.Monitor.Left + FrmMain.PnlAchtergrondKleur.Left
        scherm.Top = FrmMain.Monitor.Top + FrmMain.PnlAchtergrondKleur.Top + 22
        scherm.Width = breedte
        scherm.Height = hoogte
        scherm.MaximumSize = New Size(breedte, hoogte)
        scherm.MinimumSize = New Size(breedte, hoogte)
    End Sub
    Public Sub ShowBookonMonitor(ByVal Switch As Boolean)

    End Sub

    ''' <summary>
    ''' Flips the top bit of each character code: codes under 128 go up by 128 and codes over 128 go
    ''' down by 128, so applying Crypt to its own output restores those characters. For example, "A"
    ''' (65) becomes Chr(193), which maps back to 65.
    ''' </summary>
    Public Function Crypt(ByVal Text As String) As String
        Dim Counter As Integer
        Dim Mychar As String = ""
        For Counter = 1 To Len(Text)
            If Asc(Mid(Text, Counter, 1)) < 128 Then
                Mychar = Asc(Mid(Text, Counter, 1)) + 128
            ElseIf Asc(Mid(Text, Counter, 1)) > 128 Then
                Mychar = Asc(Mid(Text, Counter, 1)) - 128
            End If
            Mid(Text, Counter, 1) = Chr(Mychar)
        Next
        Return Text
    End Function

    ''' <summary>
    ''' Reinterprets the OLE colour's four bytes as an unsigned value, keeping the 0x00BBGGRR
    ''' pattern with red in the low byte; Color.FromArgb(255, 0, 0) gives 255.
    ''' </summary>
    Public Function Color2Uint32(ByVal clr As Color) As UInt32

        Dim oleColor As Integer = ColorTranslator.ToOle(clr) ' 0x00bbggrr
        Dim result As Byte() = BitConverter.GetBytes(oleColor)
        Return BitConverter.ToUInt32(result, 0)

    End Function

    ''' <summary>
    ''' Builds 16 digits from the two strings. For each i from 1 to 16 it takes one character from
    ''' each string cyclically and XORs the user character with two seeds derived from the
    ''' application character and i. It then XORs the result with the application character and maps
    ''' it into ValidCharacters. ApplicationKey must not be empty, or the Mod by its length divides
    ''' by zero.
    ''' </summary>
    Function CreateKey(ByVal ApplicationKey As String, _
        ByVal UserName As String, _
        Optional ByVal sFormat As String = Default_Format, _
        Optional ByVal ValidCharacters As String = Valid_Characters) As String
        Dim i As Integer
        Dim cApp, cUser, cTot As String
        Dim cKey As String = ""
        ' Trimming and lower-casing make the key ignore case and outer spaces, except through the
        ' second seed below.
        Dim sUser As String = LCase(Trim(UserName))
        Dim iSeed As Integer

        If sUser = "" Then sUser = "Nobody"
        For i = 1 To 16
            ' (i Mod length) + 1 walks the string cyclically from its second character: for
            ' "nobody", i = 1 picks "o" and i = 6 wraps to "n".
            cUser = Mid(sUser, (i Mod Len(sUser)) + 1, 1)
            cApp = Mid(ApplicationKey, (i Mod Len(ApplicationKey)) + 1, 1)
            iSeed = ((Asc(cApp) * i * Len(ApplicationKey)) + 1) Mod Len(ValidCharacters) + 1
            cUser = Chr(Asc(cUser) Xor iSeed)
            ' This seed uses the length of UserName as passed, not the trimmed copy, so " bob" and
            ' "bob" can give different keys.
            iSeed = ((Asc(cApp) * i * Len(UserName)) + 1) Mod Len(ValidCharacters) + 1
            cUser = Chr(Asc(cUser) Xor iSeed)
            ' The index always falls in 1 to Len(ValidCharacters): with ten digits, an XOR result
            ' of 97 gives 97 Mod 10 + 1 = 8, which selects "7".
            cTot = CStr(((Asc(cUser) Xor Asc(cApp)) Mod Len(ValidCharacters)) + 1)
            cKey = cKey & Mid(ValidCharacters, CInt(cTot), 1)
        Next

        ' Splits the 16 digits into four groups of four joined by dashes.
        CreateKey = Mid(cKey, 1, 4) & "-" & Mid(cKey, 5, 4) & "-" & Mid(cKey, 9, 4) & "-" & Mid(cKey, 13, 4)
    End Function

    ''' <summary>
    ''' Value 1 selects a file next to the executable. Any other value swaps "\bin" for "\hlp" in
    ''' the startup path, case-sensitively, and names a different file. A path without "\bin" is
    ''' used unchanged.
    ''' </summary>
    Public Function HFile(ByVal i_HFile As Integer) As String
        Dim sHelpPath As String
        sHelpPath = Application.StartupPath
        Select Case i_HFile
            Case 1
                HFile = sHelpPath & "\webbookbinder.chm"
            Case Else
                HFile = Replace(sHelpPath, "\bin", "\hlp", , , CompareMethod.Binary) & "\Help_Coding-Example_VB6.chm"

        End Select
    End Function

    ''' <summary>
    ''' The HTML Help API (HtmlHelp in hhctrl.ocx, ANSI entry point). Returns the handle of the
    ''' help window, or 0 when it could not be opened.
    ''' </summary>
    Public Declare Function HTMLHelp_BaseCall Lib "hhctrl.ocx" Alias "HtmlHelpA" _
        (ByVal hwndCaller As IntPtr, ByVal pszFile As String, _
        ByVal uCommand As Integer, ByVal dwData As Integer) As Integer
    ''' <summary>Opens the help file on its Contents tab.</summary>
    Public Const HH_DISPLAY_TOC As Integer = &H1

    ''' <summary>
    ''' Opens the help file chosen by intHelpFile, as resolved by HFile, on its Contents tab. A zero
    ''' caller handle gives the help window no owner.
    ''' </summary>
    Public Sub ShowContents(ByVal intHelpFile As Integer)
        ' Here we call the HTMLHelp API function with the HTML
        ' Help file name, and with the HH_DISPLAY_TOC enumeration
        ' value to display the Contents:
        Dim hwndCaller As IntPtr, r As Integer
        hwndCaller = IntPtr.Zero
        r = HTMLHelp_BaseCall(hwndCaller, HFile(intHelpFile), HH_DISPLAY_TOC, 0)
    End Sub
End Module
