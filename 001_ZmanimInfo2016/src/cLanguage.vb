''' <summary>
''' Byte codes 0 to 7 for output languages. cHebrewDate compares Language arguments against English
''' (0) and 1.
''' </summary>
Public Class cLanguage
    Public Const English As Byte = 0
    Public Const Hebrew As Byte = 1
    Public Const Russian As Byte = 2
    Public Const French As Byte = 3
    Public Const Spanish As Byte = 4
    Public Const Yiddish As Byte = 5
    Public Const Persian As Byte = 6
    Public Const Portuguese As Byte = 7
End Class
