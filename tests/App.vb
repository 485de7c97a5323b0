Imports System.Reflection

''' <summary>
''' Runs the program's main window as the program makes it (the My.Forms default instance) and
''' answers its modal dialogs the way a user would: a queue of answers, each used by the next
''' dialog that opens (file dialogs get a path, message boxes a button, other forms an action).
''' </summary>
Module App
    Private ReadOnly Answers As New Queue(Of Object)
    Private WithEvents Driver As New Timer With {.Interval = 50}
    Private DriverThread As Threading.Thread

    ''' <summary>The main window, shown once and kept for all tests.</summary>
    Function Main() As WindowsApp.FrmMain
        Static shown As Boolean
        Dim f As WindowsApp.FrmMain = WindowsApp.My.MyProject.Forms.FrmMain
        If Not shown Then
            f.Show()
            Application.DoEvents()
            shown = True
        End If
        Return f
    End Function

    ''' <summary>Queues answers for the next dialogs: a String is a file path (or a message box
    ''' button's text), an Action(Of Form) is run on the next other form that opens.</summary>
    Sub Answer(ByVal ParamArray items() As Object)
        For Each i As Object In items
            Answers.Enqueue(i)
        Next
        ' A timer ticks only in its own thread's message loop, and xunit may run each test on
        ' another thread: the driver is made anew on the thread whose dialogs it answers.
        If DriverThread IsNot Threading.Thread.CurrentThread Then
            Driver.Stop()
            Driver = New Timer With {.Interval = 50}
            DriverThread = Threading.Thread.CurrentThread
        End If
        Driver.Start()
    End Sub

    ''' <summary>A user's click on a ribbon item.</summary>
    Sub Click(ByVal item As DevExpress.XtraBars.BarItem)
        item.OnLinkClick(Nothing)
        Application.DoEvents()
    End Sub

    ''' <summary>Calls a private member of the main window.</summary>
    Function CallMain(ByVal name As String, ByVal ParamArray args() As Object) As Object
        Return GetType(WindowsApp.FrmMain).InvokeMember(name, BindingFlags.InvokeMethod Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance, Nothing, Main(), args)
    End Function

    ''' <summary>Makes a new book named name in a fresh folder through FrmNewBook, as the New
    ''' button does, and returns the book's folder.</summary>
    Function NewBook(ByVal name As String) As String
        Dim root As String = Path.Combine(Path.GetTempPath(), "wbbtest" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(root)
        WindowsApp.Public1.Bookhaschanges = False
        Answer(New Action(Of Form)(Sub(f)
                                       Dim nb As WindowsApp.FrmNewBook = CType(f, WindowsApp.FrmNewBook)
                                       nb.txtfilepath.Text = root
                                       nb.txtfilename.Text = name
                                       nb.BtnSaveOptions.PerformClick()
                                   End Sub))
        Click(Main().BtnNewBook)
        Return Path.Combine(root, name)
    End Function

    ''' <summary>A file as Linux sees the program's path with backslashes.</summary>
    Function LinuxPath(ByVal p As String) As String
        Return p.Replace("\", "/")
    End Function

    Private Sub Driver_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles Driver.Tick
        If Answers.Count = 0 Then Driver.Stop() : Exit Sub
        For Each f As Form In Application.OpenForms
            If TypeOf f Is WindowsApp.FrmMain OrElse Not f.Visible Then Continue For
            Dim a As Object = Answers.Peek()
            Dim kind As String = f.GetType().Name
            If kind = "DialogForm" AndAlso TypeOf a Is String Then
                Answers.Dequeue()
                AnswerFileDialog(f, CStr(a))
                Exit Sub
            ElseIf kind = "MessageBoxForm" AndAlso TypeOf a Is String Then
                Answers.Dequeue()
                Controls(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = CStr(a)).PerformClick()
                Exit Sub
            ElseIf TypeOf a Is Action(Of Form) AndAlso kind <> "DialogForm" AndAlso kind <> "MessageBoxForm" Then
                Answers.Dequeue()
                CType(a, Action(Of Form))(f)
                Exit Sub
            End If
        Next
    End Sub

    Private Sub AnswerFileDialog(ByVal f As Form, ByVal path As String)
        ' Mono's file dialog makes thumbnails of the folder's images on a thread that holds a lock
        ' while it waits for this thread, and Open takes that lock: stop the thumbnails first and let
        ' a pending one through, or the two wait for each other.
        Dim view As Control = Controls(f).First(Function(c) c.GetType().Name = "MWFFileView")
        Dim creator As Object = view.GetType().GetField("thumbCreator", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(view)
        If creator IsNot Nothing Then creator.GetType().GetField("stopped", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(creator, True)
        For i As Integer = 1 To 5
            Threading.Thread.Sleep(20)
            Application.DoEvents()
        Next
        Dim combos = Controls(f).OfType(Of ComboBox)().Where(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown AndAlso c.GetType() Is GetType(ComboBox))
        combos.First().Text = path
        Controls(f).OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = "Open" OrElse b.Text.Replace("&", "") = "Save").PerformClick()
    End Sub

    Private Function Controls(ByVal parent As Control) As IEnumerable(Of Control)
        Dim all As New List(Of Control)
        For Each c As Control In parent.Controls
            all.Add(c)
            all.AddRange(Controls(c))
        Next
        Return all
    End Function
End Module
