''' <summary>
''' The client's licence data, kept in My.Settings (the registry of the Windows version), and the
''' 20-letter manager code that a serial code unlocks.
''' </summary>
Module modLicence
    Public Const ccc As String = "עברת את מספר הניסיונות האפשרי, פנה למחבר"
    Public Licenese_User_Name As String = ""
    Public Licenese_Email As String = ""
    Public Licenese_ManagerCode As String = ""

    ''' <summary>
    ''' The same trimmed serial always gives the same 20 capital letters, and different serials
    ''' different ones.
    ''' </summary>
    Public Function Create_Client_Code_20_Letters(ByVal serial As String) As String
        Dim Hash() As Byte = Security.Cryptography.SHA256.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(serial.Trim))
        Dim Code As String = ""
        For I As Integer = 0 To 19
            Code &= ChrW(AscW("A"c) + Hash(I) Mod 26)
        Next
        Return Code
    End Function

    Public Sub LoadClientDataFromSettings()
        Licenese_User_Name = My.Settings.Licenese_User_Name
        Licenese_Email = My.Settings.Licenese_Email
        Licenese_ManagerCode = My.Settings.Licenese_ManagerCode
    End Sub

    Public Sub SaveClientDataOnRegistry_A_Settings()
        My.Settings.Licenese_User_Name = Licenese_User_Name
        My.Settings.Licenese_Email = Licenese_Email
        My.Settings.Licenese_ManagerCode = Licenese_ManagerCode
        My.Settings.Save()
    End Sub
End Module
