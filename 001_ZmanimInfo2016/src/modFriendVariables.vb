' Holds program-wide state and constants: password and demo flags, the current license stage and
' its three levels (0 to 2), and two view-option identifiers.
Option Explicit On

Module modFriendVariables
    Public Password_Is_True As Boolean = False
    Public Demo As Boolean = False
    Friend Dll_License_Stage As Byte
    Private P As String = "٠١٢٣٤٥٦٧٨٩"
    Public Const ViewOpt_Herbst_Month As Int16 = 2000
    Public Const ViewOpt_Herbst_Day As Int16 = 2001
    Public Const Dll_License_Stage_Free As Byte = 0
    Public Const DLL_License_Stage_Normal As Byte = 1
    Public Const DLL_License_Stage_Advance As Byte = 2
End Module
