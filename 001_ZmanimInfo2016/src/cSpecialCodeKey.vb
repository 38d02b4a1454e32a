Public Class cCivilDate

    ' Date in civil calendar, with its Julian day
    Private JD As Double
    Private Year As Short
    Private Month As Short
    Private Day As Short
    Private Hrs As Single

End Class

Public Class cClock

    ''' <summary>
    ''' Byte codes for clock mode: standard, daylight saving, or automatic.
    ''' </summary>
    Public Const Winter As Byte = 0
    Public Const Summer As Byte = 1
    Public Const Auto As Byte = 2

End Class
