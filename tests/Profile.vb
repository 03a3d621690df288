''' <summary>
''' Gives each test a new profile folder, as a new user's would be, and fills it the way the
''' program's start does.
''' </summary>
Module Profile
    Public ReadOnly Forms As timer.My.MyProject.MyForms = timer.My.MyProject.Forms

    ''' <summary>
    ''' Points User_Profile_Path at an empty folder whose "JSON" reaches "json", as on Windows,
    ''' and runs SDF and Clock as Main_Load does.
    ''' </summary>
    Public Function Fresh() As String
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "quotes-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(IO.Path.Combine(dir, "json"))
        Process.Start("ln", "-s json """ & IO.Path.Combine(dir, "JSON") & """").WaitForExit()
        User_Profile_Path = dir & "\"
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
End Module
