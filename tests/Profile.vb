''' <summary>
''' Gives each test a new profile folder, as a new user's would be, and the means to use the
''' program's windows as a person would.
''' </summary>
Module Profile

    Public ReadOnly Property Forms As timer.My.MyProject.MyForms
        Get
            Return timer.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Points User_Profile_Path at an empty folder whose "JSON" reaches "json", as on Windows,
    ''' and runs SDF and Clock as Main_Load does.
    ''' </summary>
    Public Function Fresh() As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "quotes-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, "json"))
        Process.Start("ln", "-s json """ & IO.Path.Combine(dir, "JSON") & """").WaitForExit()
        User_Profile_Path = dir & "\"
        ' Each test starts with new windows, as a new run of the program would.
        For Each name In {"Main_Form", "MsgBx_Form", "Preview_Form", "Quotes_Form", "Authors_Form", "Settings_Form", "ADS_Form", "Web_Form"}
            CallByName(Forms, name, CallType.Set, New Object() {Nothing})
        Next
        Prv_Embd_Form = Nothing
        SDF()
        Clock()
        Return dir
    End Function

    ''' <summary>
    ''' A fresh profile after the offline import of the bundled feeds, as Dwnld_Json starts it.
    ''' </summary>
    Public Function Imported() As String
        Dim dir As String = Fresh()
        Forms.Loading_Form.Show()
        Return dir
    End Function

    Public Function Scalar(sql As String) As Object
        Return DoQuery("Result", sql, "V", True)
    End Function

    ''' <summary>
    ''' Raises a control's event as a person's click or key would, through its On... method.
    ''' </summary>
    Public Sub Raise(target As Object, method As String, Optional args As EventArgs = Nothing)
        Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
        target.GetType().GetMethod(method, flags).Invoke(target, {If(args, EventArgs.Empty)})
    End Sub

    Public ReadOnly LeftClick As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)

    ''' <summary>
    ''' Whether the X server shows the form's window: under Mono, Visible can say otherwise.
    ''' </summary>
    Public Function OnScreen(form As Form) As Boolean
        Application.DoEvents()
        Threading.Thread.Sleep(100)
        If Not form.IsHandleCreated Then Return False
        Return WindowInfo(form.Handle).Contains("IsViewable")
    End Function

    ''' <summary>
    ''' Whether the notification area shows the tray icon at a usable size (16 pixels or more),
    ''' waiting up to two seconds for it to dock: under Mono, Visible can say otherwise.
    ''' </summary>
    Public Function Docked(icon As NotifyIcon) As Boolean
        Dim window As Control = GetType(NotifyIcon).GetField("window", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(icon)
        ' Docking leaves the icon only its outer X window, which Mono's Hwnd names.
        Dim hwnd = GetType(Control).Assembly.GetType("System.Windows.Forms.Hwnd").GetMethod("ObjectFromHandle").Invoke(Nothing, {window.Handle})
        For tries = 1 To 20
            Application.DoEvents()
            Threading.Thread.Sleep(100)
            Dim info = WindowInfo(hwnd.GetType().GetProperty("WholeWindow").GetValue(hwnd))
            If info.Contains("IsViewable") AndAlso
                CInt(Text.RegularExpressions.Regex.Match(info, "Width: (\d+)").Groups(1).Value) >= 16 AndAlso
                CInt(Text.RegularExpressions.Regex.Match(info, "Height: (\d+)").Groups(1).Value) >= 16 Then Return True
        Next
        Return False
    End Function

    Private Function WindowInfo(handle As IntPtr) As String
        Dim info As New ProcessStartInfo("xwininfo", "-id " & handle.ToInt64()) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Return Process.Start(info).StandardOutput.ReadToEnd()
    End Function

    ''' <summary>
    ''' Closes the next message box once it shows, as a person would with OK.
    ''' </summary>
    Public Sub AnswerNextMessageBox()
        Dim t As New System.Windows.Forms.Timer With {.Interval = 200}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If f.GetType().Name.Contains("MessageBox") Then t.Stop() : f.Close() : Exit For
                               Next
                           End Sub
        t.Start()
    End Sub
End Module
