' Holds the shared state and helpers for a quotes application. SDF builds the per-user folder
' under the user profile, copies the bundled database, file list and JSON files there when they
' are missing, and creates the connection that DoQuery and ExecuteQuery share. Clock reads timing
' settings through DoQuery and derives the next show and pause times. Design_Object applies the
' colors from Get_Colors and the fonts from Get_Fonts to a form and to Main_Form's right panel.
' readJSON, Dwnld_Json and Download_Again share Failure_Count to bound retries, and Shw_Embd_Form
' hosts one child form at a time in Main_Form's main panel. SDF must run before any query or JSON
' read, since it sets con and the file paths.
Imports Newtonsoft.Json
Imports System.Net
Imports System.IO
Imports Newtonsoft.Json.Linq
Imports System.Data
Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Drawing.Text

Module Main_Module
    ''' <summary>
    ''' Set by Design_Object, where the second round of assignments wins, so the sizes do not follow
    ''' the names: Selected_Font_11 ends up at 14 point bold.
    ''' </summary>
    Public Selected_Font, Selected_Font_11, Selected_Font_12, Selected_Font_11_B, Selected_Font_B_11 As Font

    Public Form_Back_Color, Form_Fore_Color As Color
    Public Lbl_Fore_Color, TxtBx_Fore_Color As Color
    Public Panel_Main_Left_Back_Color, Panel_Main_Left_Fore_Color As Color
    Public Panel_Back_Color, Panel_Fore_Color, Main_Form_Back_Color As Color
    Public General_Title_Lbl_Fore_Color, General_Content_Lbl_Fore_Color As Color
    ''' <summary>
    ''' Only Prv_Embd_Form is typed; the other three are Object starting at Nothing, which VB
    ''' arithmetic treats as 0, so the first Failure_Count += 1 gives 1.
    ''' </summary>
    Public Failure_Count = Nothing, Quotes_Query = Nothing, Details_Url = Nothing, Prv_Embd_Form As Form
    ''' <summary>
    ''' The four file fields are untyped Objects holding the paths that SDF assigns.
    ''' </summary>
    Public insertstring As String, Quotes_File, Authors_File, SndLst_File, settings_File
    Public Pause_State As Object = CheckState.Unchecked
    ''' <summary>
    ''' User_Profile_Path ends in a separator, so a file name such as "Quotes.sdf" can be appended
    ''' directly.
    ''' </summary>
    Public con As SqlServerCe.SqlCeConnection, MyCommand As SqlServerCe.SqlCeCommand, myDA As SqlServerCe.SqlCeDataAdapter, DS As DataSet, User_Profile_Path = System.Environment.GetFolderPath(Environment.SpecialFolder.UserProfile) & "\Islamic Quotes\"
    Public Pause_Time As Integer
    Public Notify_PerMin

    ''' <summary>
    ''' Both names before As share the Date type; Clock fills them.
    ''' </summary>
    Public Shw_Msgdatetime, Pausedatetime As Date, Time_Difference As TimeSpan

    ''' <summary>
    ''' Each folder and file is created or copied only when absent, so copies already in the
    ''' profile, and any edits to them, survive later runs.
    ''' </summary>
    Public Sub SDF()
        Dim FSO = CreateObject("Scripting.FileSystemObject")
        If Not FSO.FolderExists(User_Profile_Path) Then
            FSO.CreateFolder(User_Profile_Path)
        End If
        If Not FSO.FolderExists(User_Profile_Path & "\json") Then
            FSO.CreateFolder(User_Profile_Path & "\json")
        End If
        If Not FSO.FolderExists(User_Profile_Path & "\json_local") Then
            FSO.CreateFolder(User_Profile_Path & "\json_local")
        End If
        If Not File.Exists(User_Profile_Path & "Quotes.sdf") Then
            File.Copy(Application.StartupPath & "\Quotes.sdfa", User_Profile_Path & "Quotes.sdf", True)
        End If
        ' The connection is only created here; DoQuery and ExecuteQuery open it when they find it
        ' closed.
        con = New SqlServerCe.SqlCeConnection("Data Source='" & User_Profile_Path & "Quotes.sdf'")
        If Not File.Exists(User_Profile_Path & "json_Files.txt") Then
            File.Copy(Application.StartupPath & "\json_Files.txt", User_Profile_Path & "json_Files.txt", True)
        End If

        ' These paths use the JSON folder, which on Windows is the json folder created above since
        ' paths ignore case; the bundled copies below go to json_local instead.
        Quotes_File = User_Profile_Path & "JSON\Quotes.json"
        Authors_File = User_Profile_Path & "JSON\Authors.json"
        SndLst_File = User_Profile_Path & "JSON\SndLst.json"
        settings_File = User_Profile_Path & "JSON\settings.json"

        If Not File.Exists(User_Profile_Path & "json_local\Quotes.json") Then
            File.Copy(Application.StartupPath & "\json\Quotes.json", User_Profile_Path & "json_local\Quotes.json", True)
        End If
        If Not File.Exists(User_Profile_Path & "json_local\Authors.json") Then
            File.Copy(Application.StartupPath & "\json\Authors.json", User_Profile_Path & "json_local\Authors.json", True)
        End If
        If Not File.Exists(User_Profile_Path & "json_local\SndLst.json") Then
            File.Copy(Application.StartupPath & "\json\SndLst.json", User_Profile_Path & "json_local\SndLst.json", True)
        End If
        If Not File.Exists(User_Profile_Path & "json_local\settings.json") Then
            File.Copy(Application.StartupPath & "\json\settings.json", User_Profile_Path & "json_local\settings.json", True)
        End If
    End Sub

    ''' <summary>
    ''' Both settings are minute counts from the Settings table. At 10:00 with Notify_PerMin 30 and
    ''' Pause_Time 5, the show time is 10:30 and the pause time 10:35. A missing row makes DoQuery
    ''' return False, which becomes 0 minutes.
    ''' </summary>
    Public Sub Clock()
        Notify_PerMin = DoQuery("Settings", " Where Name='Notify_PerMin'", "Value")
        Pause_Time = DoQuery("Settings", " Where Name='Pause_Time'", "Value")
        Shw_Msgdatetime = Shw_AT_Time(Date.Now, 0, Notify_PerMin)
        Pausedatetime = Shw_AT_Time(Shw_Msgdatetime, 0, Pause_Time)
        Time_Difference = New TimeSpan
    End Sub

    ''' <summary>
    ''' The result depends on Fld_Name: with a field, it is the first row's value, or False when
    ''' there are no rows or an error occurs; without one, it is True if any row matched, else
    ''' Nothing. Query is appended right after the table name, so it must start with a space, as in
    ''' " Where Name='Pause_Time'".
    ''' </summary>
    Public Function DoQuery(Tbl_Name As String, Optional Query As String = Nothing, Optional Fld_Name As String = Nothing, Optional Select_Complete_Query As Boolean = False) As Object
        Try
            Dim Cmd As New SqlServerCe.SqlCeCommand("Select * from " & Tbl_Name & Query, con)
            If Select_Complete_Query Then
                ' With Select_Complete_Query, Query is the whole statement and Tbl_Name only names
                ' the DataTable.
                Cmd = New SqlServerCe.SqlCeCommand(Query, con)
            End If
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If
            ' The adapter and DataSet go into the shared myDA and DS fields, so each call replaces
            ' the previous result.
            myDA = New SqlServerCe.SqlCeDataAdapter(Cmd)
            DS = New DataSet
            If DS.Tables(Tbl_Name) IsNot Nothing Then
                DS.Tables.Remove(Tbl_Name)
            End If
            Try
                myDA.Fill(DS, Tbl_Name)
            Catch ex As Exception
                ' A failed fill means no rows, with or without a field name.
                Return Nothing
            End Try
            con.Close()
            If DS.Tables(Tbl_Name).Rows.Count > 0 Then
                ' A String compared with Nothing is also equal when it is "", so an empty field
                ' name behaves like no field name.
                If Fld_Name = Nothing Then
                    Return True
                End If
                Return DS.Tables(Tbl_Name).Rows(0).Item(Fld_Name)
            Else
                con.Close()
                If Fld_Name = Nothing Then
                    Return Nothing
                Else
                    Return False
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            If Fld_Name = Nothing Then
                Return Nothing
            Else
                Return False
            End If
        End Try
    End Function

    ''' <summary>
    ''' Unlike DoQuery, this leaves the connection open after the statement runs. Errors are shown
    ''' in a message box and give False.
    ''' </summary>
    Public Function ExecuteQuery(Query As String) As Boolean
        Try
            MyCommand = New SqlServerCe.SqlCeCommand(Query, con)
            If con.State = ConnectionState.Closed Then
                con.Open()
            End If
            MyCommand.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Fills the shared color fields; Design_Object calls this on every run, so changing a value
    ''' here restyles every form designed afterwards.
    ''' </summary>
    Public Sub Get_Colors()
        General_Title_Lbl_Fore_Color = Color.FromArgb(0, 167, 209) 'Azer
        General_Content_Lbl_Fore_Color = Color.FromArgb(15, 13, 14) 'Fahmini


        Form_Back_Color = Color.FromArgb(0, 167, 209) 'Azer
        Form_Fore_Color = Color.FromArgb(252, 254, 245) 'Kashkash
        Lbl_Fore_Color = Color.FromArgb(253, 253, 253) 'WhiteSmoke
        TxtBx_Fore_Color = Color.FromArgb(15, 13, 14) '  Black

        Main_Form_Back_Color = Color.FromArgb(246, 247, 248) 'WhiteSmoke--Holes
        
        Panel_Main_Left_Back_Color = Color.FromArgb(68, 68, 68) 'Ekhtyari
        Panel_Main_Left_Fore_Color = Color.FromArgb(246, 247, 248) 'WhiteSmoke--Holes

        Panel_Back_Color = Color.FromArgb(0, 167, 209) 'Azer
        Panel_Fore_Color = Color.FromArgb(246, 247, 248) 'WhiteSmoke--Holes
    End Sub

    ''' <summary>
    ''' With windowsfont, Font_File_name is taken as an installed family name. Otherwise the file is
    ''' loaded from the Fonts folder under the startup path into a new private collection, and its
    ''' first family is used; a missing file makes AddFontFile throw.
    ''' </summary>
    Public Function Get_Fonts(Optional Font_File_name As String = "DroidKufi-Bold.ttf", Optional windowsfont As Boolean = False, Optional ByVal fontsize As Integer = 13, Optional ByVal Fnt_Style As FontStyle = FontStyle.Bold) As System.Drawing.Font
        If windowsfont Then
            Return New System.Drawing.Font(Font_File_name, fontsize, Fnt_Style)
        End If
        Dim Fonts_Collection As New PrivateFontCollection()
        Fonts_Collection.AddFontFile(Application.StartupPath & "\Fonts\" & Font_File_name)
        Return New System.Drawing.Font(Fonts_Collection.Families(0), fontsize, Fnt_Style)
    End Function


    Public Sub Design_Object(OBJCT As Object, Optional update_Main_Form As Boolean = True)
        Try
            Get_Colors()
            Selected_Font = Get_Fonts("DroidKufi-Bold.ttf", False, 13, FontStyle.Bold)
            Selected_Font_11 = Get_Fonts("DroidKufi-Regular.ttf", False, 11, FontStyle.Regular)
            Selected_Font_11_B = Get_Fonts("DroidKufi-Regular.ttf", False, 11, FontStyle.Bold)
            Selected_Font_B_11 = Get_Fonts("DroidKufi-Bold.ttf", False, 10, FontStyle.Bold)

            ' These replace the four fonts just loaded. The DroidKufi files still have to load,
            ' because a throw there jumps to the Catch and nothing is styled.
            Selected_Font = Get_Fonts("Traditional Arabic", True, 13, FontStyle.Bold)
            Selected_Font_11 = Get_Fonts("Traditional Arabic", True, 14, FontStyle.Bold)
            Selected_Font_11_B = Get_Fonts("Traditional Arabic", True, 14, FontStyle.Bold)
            Selected_Font_B_11 = Get_Fonts("Traditional Arabic", True, 13, FontStyle.Bold)

            ' The one-element array makes the loop run once. OBJCT must be a Form, or the
            ' assignment below fails and the Catch shows the message.
            Dim Frm() As Object = {OBJCT}
            For Each frm_Obj In Frm
                '------------FORM

                Dim CURRENT_FORM As Form = frm_Obj
                CURRENT_FORM.BackColor = Form_Back_Color
                CURRENT_FORM.ForeColor = Form_Fore_Color
                '------------PANELS
                For Each Cont As Control In CURRENT_FORM.Controls
                    ' Only controls placed directly on the form are matched, and only by exact
                    ' type name, so nested controls and subclasses keep their own look.
                    If TypeName(Cont) = "Panel" Then
                        Cont.ForeColor = Panel_Fore_Color
                        Cont.BackColor = Panel_Back_Color
                    End If
                    If TypeName(Cont) = "Label" Then
                        Cont.ForeColor = Lbl_Fore_Color
                        Cont.Font = Selected_Font_11_B
                    End If
                    If TypeName(Cont) = "TextBox" Then
                        Cont.ForeColor = TxtBx_Fore_Color
                        Cont.Font = Selected_Font_11
                    End If

                Next
            Next
            ' Every control directly on Main_Right_Pnl takes the dark back color, and each of its
            ' own children takes the light fore color.
            If update_Main_Form Then
                Dim Cnt As Control
                Main_Form.BackColor = Main_Form_Back_Color
                Main_Form.Main_Right_Pnl.BackColor = Panel_Main_Left_Back_Color
                '-----------Update Main_Right_Pnl's Controls Colors
                For Each Cnt In Main_Form.Main_Right_Pnl.Controls
                    Cnt.BackColor = Panel_Main_Left_Back_Color
                    For Each Child In Cnt.Controls
                        Child.ForeColor = Panel_Main_Left_Fore_Color
                    Next
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The time goes through a string and CDate, so Clock's Date.Now is converted and parsed back.
    ''' Val turns a Nothing or non-numeric minute count into 0: "10:00", 0, "30" gives 10:30, and
    ''' the default 5 seconds applies only when the caller omits ShiftSeconds.
    ''' </summary>
    Public Function Shw_AT_Time(datetimestr As String, Optional ShiftSeconds As Integer = 5, Optional ShiftMinutes As String = Nothing)
        Return CDate(datetimestr).AddSeconds(Val(ShiftSeconds)).AddMinutes(Val(ShiftMinutes))
    End Function
    Public Function IsConnectionAvailable(Site_Url As String) As Boolean
        Try
            ' True only on a ping reply from the fixed host; no reply gives False, and a ping
            ' exception, such as no network, is caught and gives False.
            If My.Computer.Network.Ping("www.quotes-site.example") Then Return True
        Catch ex As Exception
            Return False
        End Try
        Return False
    End Function



    ''' <summary>
    ''' Returns True only when Quotes_File exists and was last written today. A file written
    ''' yesterday gives a difference of minus one day, so Loading_Form is shown and False is
    ''' returned. Errors count toward the same Failure_Count limit of three that Download_Again
    ''' uses.
    ''' </summary>
    Public Function Dwnld_Json(Optional Posts_JSON = True, Optional Authors_JSON = True)
        Try
            If File.Exists(Quotes_File) Then
                Dim FileDate As Date = File.GetLastWriteTime(Quotes_File).Date
                If FileDate - DateAndTime.Now.Date = New TimeSpan Then
                    Return True
                Else
                    Loading_Form.Show()
                End If
            Else
                Loading_Form.Show()
            End If
        Catch ex As Exception
            Failure_Count += 1
            If Failure_Count >= 3 Then
                Return False
            End If
            Download_Again()
        End Try
        Return False

    End Function

    ''' <summary>
    ''' Sends a request to File_Name as a URL and returns the whole response body as one string.
    ''' Errors are not caught here.
    ''' </summary>
    Public Function readWEBJSON(File_Name As String)
        '/////////////////////// READING FROM WEB JSON \\\\\\\\\\\\\\

        'Reading file
        Dim request As WebRequest = WebRequest.Create(File_Name)
        Dim response As WebResponse = request.GetResponse()
        Dim reader As New StreamReader(response.GetResponseStream())
        Return reader.ReadToEnd()

    End Function
    ''' <summary>
    ''' File_Name is a bare name such as "Quotes", resolved under the JSON folder with ".json"
    ''' added, unless Complete_Url makes it a full path.
    ''' </summary>
    Public Function readJSON(Optional File_Name As String = "Quotes", Optional Complete_Url As Boolean = False)
        Try
            '/////////////////////// READING FROM LOCAL JSON \\\\\\\\\\\\\\

            'Reading file
            Dim path As String = User_Profile_Path & "\JSON\" & File_Name & ".json"
            If Complete_Url Then path = File_Name
            Using Reader As New StreamReader(path)
                Dim json As String = Reader.ReadToEnd()
                Return json
            End Using
        Catch ex As Exception
            ' After a read error the result is Nothing, since the retry's return value is
            ' discarded; Download_Again retries at most three times in all.
            Download_Again()
        End Try


    End Function
    ''' <summary>
    ''' Failure_Count is shared with Dwnld_Json and is not reset here. The retry always reads the
    ''' default "Quotes" file, whichever file failed.
    ''' </summary>
    Private Sub Download_Again()
        Failure_Count += 1
        If Failure_Count < 3 Then readJSON()
    End Sub

    '===============================================
    '===============================================
    '===============================================Form functions
    '===============================================
    '===============================================

    Sub Shw_Embd_Form(Embd_Form As Form, meForm As Form)
        ' Showing the form that is already hosted does nothing, so its state is kept.
        If Prv_Embd_Form Is Embd_Form Then
            Exit Sub
        End If
        If Not IsNothing(Prv_Embd_Form) Then Prv_Embd_Form.Close()
        Main_Form.Main_Pnl.VerticalScroll.Enabled = True
        Main_Form.Main_Pnl.HorizontalScroll.Enabled = True

        AddHandler Embd_Form.LocationChanged, AddressOf Embd_Form_LocationChanged
        AddHandler Embd_Form.SizeChanged, AddressOf Embd_Form_SizeChanged

        ' A form must stop being top-level before Windows Forms lets it be added as a child
        ' control.
        Embd_Form.TopLevel = False
        Main_Form.Main_Pnl.Controls.Add(Embd_Form)
        ' The margin equals the overflow: a 900×600 form in an 800×500 panel gives a margin of
        ' 100,100, so the panel can scroll to the hidden edges.
        If Embd_Form.Size.Width > Main_Form.Main_Pnl.Size.Width Or Embd_Form.Size.Height > Main_Form.Main_Pnl.Size.Height Then Main_Form.Main_Pnl.SetAutoScrollMargin(Embd_Form.Size.Width - Main_Form.Main_Pnl.Size.Width, Embd_Form.Size.Height - Main_Form.Main_Pnl.Size.Height)
        Embd_Form.Show()
        Embd_Form.Focus()

        ' Remembered so the next call can close this form or skip showing it again.
        Prv_Embd_Form = Embd_Form
    End Sub

    ''' <summary>
    ''' Moving the embedded form sets the margin to its X and Y offset, so the panel can scroll to
    ''' show it.
    ''' </summary>
    Sub Embd_Form_LocationChanged(sender As System.Object, e As System.EventArgs)
        Dim FRM As Form
        FRM = CType(sender, Form)
        Main_Form.Main_Pnl.SetAutoScrollMargin(FRM.Location.X, FRM.Location.Y)
    End Sub

    Sub Embd_Form_SizeChanged(sender As System.Object, e As System.EventArgs)
        Dim FRM As Form
        FRM = CType(sender, Form)
        ' When the resized form still overflows in either direction, the margin becomes the
        ' overflow, as in Shw_Embd_Form; when it fits both ways, the margin is cleared to 0,0.
        If FRM.Size.Width > Main_Form.Main_Pnl.Size.Width Or FRM.Size.Height > Main_Form.Main_Pnl.Size.Height Then Main_Form.Main_Pnl.SetAutoScrollMargin(FRM.Size.Width - Main_Form.Main_Pnl.Size.Width, FRM.Size.Height - Main_Form.Main_Pnl.Size.Height) Else Main_Form.Main_Pnl.SetAutoScrollMargin(0, 0)
    End Sub

End Module
