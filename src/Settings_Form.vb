' Loads the app's settings into this form, offers an update when a settings JSON reports another
' version, and writes the edited settings back to the Settings table and the user's Windows Run
' key. Load fills the author checklist and the sound combo in table row order. Save and the combo
' handler then map item indexes back to those rows and to the Tracks_ID and DwnURL_TxtBx arrays,
' so all three must keep that order.
Imports Newtonsoft.Json.Linq
Imports Microsoft.Win32
Imports System.IO

Public Class Settings_Form

    ''' <summary>
    ''' The upper bound is the Tracks row count, so each array has one more slot than there are
    ''' tracks. If the count query fails, Tracks_Count returns Nothing, which gives a single slot.
    ''' </summary>
    Public Tracks_ID(Tracks_Count()) As TextBox
    Public DwnURL_TxtBx(Tracks_Count()) As TextBox

    Sub New()
        MyBase.New()
        Me.InitializeComponent()
    End Sub
    Private Sub Settings_Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Mono raises Load again each time Main_Form makes its window anew: the lists fill once.
        Static Loaded As Boolean
        If Loaded Then Exit Sub
        Loaded = True

        Notify_PerMin_TxtBx.Text = DoQuery("Settings", " Where Name='Notify_PerMin'", "Value", False)
        Pause_Time_TxtBx.Text = DoQuery("Settings", " Where Name='Pause_Time'", "Value", False)
        Dim Authors_Value = DoQuery("Settings", " Where Name='Authors'", "Value", False)
        ' The running assembly version is compared as text with Settings[2].Ver from the JSON. Any
        ' difference, older or newer, shows ADS_Form with Details_Url set to Settings[0].DwnLnk.
        Current_Ver_Lbl.Text = GetType(Settings_Form).Assembly.GetName().Version.ToString()
        Startup_ChkBx.CheckState = DoQuery("Settings", " Where Name='Startup'", "Value", False)
        Dim JSON_Text = readJSON("settings", False)
        Try
            Dim JO As JObject = JObject.Parse(JSON_Text)
            Latest_Ver_Lbl.Text = CStr(JO.SelectToken("Settings[2].Ver"))
            Ver_Name_Lbl.Text = CStr(JO.SelectToken("Settings[1].Project_Name"))
            If Current_Ver_Lbl.Text <> Latest_Ver_Lbl.Text Then
                ADS_Form.ADS_MSG_Lbl.Text = "تم اصدار جديد من البرنامج ..اضغط للتحميل"
                Details_Url = JO.SelectToken("Settings[0].DwnLnk")
                ADS_Form.Show()
            End If

        Catch ex As Exception
            ' A JSON that fails to parse only shows its message, and loading carries on.
            MsgBox(ex.Message)
        End Try


        ' Each stored ID must equal a term_id exactly. For example, "3,7" checks the rows whose
        ' term_id is "3" or "7".
        Dim Authors_IDs() As String = Split(Authors_Value, ",")
        DoQuery("Authors", Nothing, Nothing, False)
        Dim i As Integer = 0


        ' i is the checklist index of the item just added, so SetItemChecked marks that same
        ' author.
        For Each Row In DS.Tables("Authors").Rows
            Dim term_id As String = Row.item("term_id")
            Dim name As String = Row.item("name")
            Dim profile_image_url As String = Row.item("profile_image_url")
            Authors_ChkLst.Items.Add(name)
            If Array.IndexOf(Authors_IDs, term_id) >= 0 Then
                Authors_ChkLst.SetItemChecked(i, True)
         
            End If
            i += 1
        Next


        ' Only controls placed directly on the form get the colour. Controls inside containers
        ' keep their own.
        For Each ctrl As Object In Me.Controls
            ctrl.ForeColor = TxtBx_Fore_Color
        Next


        Fill_CmBx()
    End Sub
    ''' <summary>
    ''' Runs the Tracks query to size the track arrays. Its result is untyped Object, converted
    ''' where it is used as an array bound.
    ''' </summary>
    Private Function Tracks_Count()
        Try
            DoQuery("Tracks", Nothing, Nothing, False)
            Return DS.Tables("Tracks").Rows.Count
        Catch ex As Exception
            MsgBox(ex.Message)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Slot i of Tracks_ID and DwnURL_TxtBx holds the ID and URL of combo item i. The item whose ID
    ''' equals the stored Track_ID becomes the shown selection.
    ''' </summary>
    Private Sub Fill_CmBx()
        Dim Track_ID_Val = DoQuery("Settings", " Where Name='Track_ID'", "Value", False)
        DoQuery("Tracks", Nothing, Nothing, False)
        Dim i As Integer = 0
        For Each Row In DS.Tables("Tracks").Rows
            Tracks_ID(i) = New TextBox
            DwnURL_TxtBx(i) = New TextBox
            Tracks_ID(i).Text = Row.item("ID")
            DwnURL_TxtBx(i).Text = Row.item("DwnURL")
            Dim Name = Row.item("Name")
            Notify_Snd_CmBx.Items.Add(Name)

            If Track_ID_Val = Row.item("ID") Then
                Notify_Snd_CmBx.Text = Name
            End If
            i += 1
        Next

    End Sub
    Private Sub Save_Btn_Click(sender As Object, e As EventArgs) Handles Save_Btn.Click
        Dim Authors_Value = Nothing

        DoQuery("Authors", Nothing, Nothing, False)
        For Each idx As Integer In Authors_ChkLst.CheckedIndices
            ' Row idx is the checked item's position, so this relies on the Authors rows keeping
            ' the order used in Load; authors that share a name keep their own rows.
            Authors_Value &= DS.Tables("Authors").Rows(idx).Item("term_id") & ","

        Next
        ' This drops the trailing comma, so "3,7," becomes "3,7". When nothing is checked,
        ' Authors_Value stays Nothing and the update stores an empty value.
        If Len(Authors_Value) > 0 Then
            Authors_Value = Authors_Value.Substring(0, Len(Authors_Value) - 1)
        End If

        Dim index As Integer = Notify_Snd_CmBx.SelectedIndex
        ' Tracks_ID was filled in the same row order as the combo items, so the selected index
        ' picks that track's ID. With no sound selected, the stored ID stays.
        Dim Track_ID_Val As String = If(index < 0, DoQuery("Settings", " Where Name='Track_ID'", "Value", False), Tracks_ID(index).Text)

        ' Doubling each single quote lets the value sit inside the N'...' literal without ending
        ' it early.
        ExecuteQuery("update Settings Set Value=N'" & Replace(Authors_Value, "'", "''") & "' Where Name=N'Authors'")

        ExecuteQuery("update Settings Set Value=N'" & Replace(Notify_PerMin_TxtBx.Text, "'", "''") & "' Where Name=N'Notify_PerMin'")
        ExecuteQuery("update Settings Set Value=N'" & Replace(Pause_Time_TxtBx.Text, "'", "''") & "' Where Name=N'Pause_Time'")
        ExecuteQuery("update Settings Set Value=N'" & Replace(Track_ID_Val, "'", "''") & "' Where Name=N'Track_ID'")

        Dim Appname As String = Application.ProductName
        Dim applicationPath As String = Application.ExecutablePath
        If (Startup_ChkBx.Checked) Then

            ' The Run value is named after the product and holds the executable path in quotes, so
            ' a path with spaces stays one command.
            Dim key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            key.SetValue(Appname, """" + applicationPath + """")
            key.Close()

        Else
            Dim key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
            ' With False, DeleteValue does not throw when the value is already absent.
            key.DeleteValue(Appname, False)
            key.Close()
        End If

        ' CheckState is stored as its number, which Load assigns straight back to
        ' Startup_ChkBx.CheckState.
        ExecuteQuery("update Settings Set Value=N'" & Startup_ChkBx.CheckState & "' Where Name=N'Startup'")

        Notify_PerMin = Notify_PerMin_TxtBx.Text
        Pause_Time = Pause_Time_TxtBx.Text

        ' Shw_Msgdatetime is recomputed from now and Notify_PerMin. Pausedatetime is then
        ' recomputed from that new time and Pause_Time, so the two stay chained.
        Shw_Msgdatetime = Shw_AT_Time(Date.Now, 0, Notify_PerMin)
        Pausedatetime = Shw_AT_Time(Shw_Msgdatetime, 0, Pause_Time)
        MsgBox("تم الحفظ", MsgBoxStyle.MsgBoxRight, "الإعدادات")
    End Sub

    ''' <summary>
    ''' Gives a preview of the chosen sound. Its file name is the last segment of the track's
    ''' DwnURL, so a URL ending in /bell.wav plays SND\bell.wav under the startup folder, and only
    ''' when that file already exists.
    ''' </summary>
    Private Sub Notify_Snd_CmBx_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Notify_Snd_CmBx.SelectedValueChanged
        Try
            Dim index As Integer = Notify_Snd_CmBx.SelectedIndex
            Dim DwnURL = DwnURL_TxtBx(index).Text
            Dim filename As String = Path.GetFileName(DwnURL)
            Dim SavePath As String = Application.StartupPath & "\SND\" & filename
            If File.Exists(SavePath) Then
                My.Computer.Audio.Play(SavePath, AudioPlayMode.Background)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub
End Class
