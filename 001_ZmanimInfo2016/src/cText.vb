''' <summary>
''' Byte codes in two groups: period codes for texts (daily, weekly, per parasha, Sefer1–5 …) and
''' week-range selectors 0 to 6. The groups overlap numerically; for example, None and
''' Week_From_Friday are both 3. A stored value is therefore meaningful only alongside knowledge of
''' which group it came from.
''' </summary>
Public Class cText
    Public Const Daily As Byte = 1
    Public Const Fixed As Byte = 255
    Public Const Weekly As Byte = 7
    Public Const Monthly As Byte = 30
    Public Const Next_24H As Byte = 24
    Public Const Next_Shabbat_Chag As Byte = 71
    Public Const Next_Weekday As Byte = 25
    Public Const None As Byte = 3
    Public Const PerParasha As Byte = 52
    Public Const Sefer1 As Byte = 61
    Public Const Sefer2 As Byte = 62
    Public Const Sefer3 As Byte = 63
    Public Const Sefer4 As Byte = 64
    Public Const Sefer5 As Byte = 65

    Public Const Week_Current As Byte = 0
    Public Const Week_Next As Byte = 1
    Public Const Week_Previous As Byte = 2
    Public Const Week_From_Friday As Byte = 3
    Public Const Week_Next_7_Days As Byte = 4
    Public Const Week_Next_9_Days As Byte = 5
    Public Const From_Start As Byte = 6

End Class
