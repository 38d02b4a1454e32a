''' <summary>
''' Hebrew-text minhag names for string arguments, such as Minhag in cHebrewDate.Haftara.
''' </summary>
Public Class cMinhag
    Public Const Askenazim = "אשכנזים"
    Public Const Sefardim = "ספרדים"
    Public Const Temanim = "תימנים"
    Public Const Chabadim = "חבדים"
    Public Const Jerbaim = "ג'רבאים"
End Class
