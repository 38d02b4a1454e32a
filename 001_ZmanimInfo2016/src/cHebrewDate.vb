' Wraps one Hebrew_Date and turns it into a Julian day, a civil date, formatted strings and sun
' times by handing it to module functions. The caller must set HebDate or CivilDate first, because
' the constructor leaves every field at zero. Every string property except Chag and
' GetDayTypeString returns "" before doing any work when Password_Is_True is False. The sun-time
' properties take the Julian day through the default property, using TP.nTimeZone + TP.nSummer.
' They then run an astronomical function and format the result with JdToZman.
Imports Zmanim_Info_2016.CSS
Public Class cHebrewDate
    Private MyHebDate As Hebrew_Date

    ''' <summary>
    ''' Default indexed property, so Me(zone) in the sun properties reads it. It converts the stored
    ''' date with the given zone, which the callers here pass as standard time plus summer offset.
    ''' </summary>
    Default Public ReadOnly Property JD(ByVal TimeZone As Single) As Double
        Get
            Return HebDateToJd(MyHebDate, TimeZone)
        End Get
    End Property

    ''' <summary>
    ''' Any region other than "Israel" after trimming counts as outside Israel, including an empty
    ''' region.
    ''' </summary>
    Public Function IsChool(ByVal TP As PlaceProperties) As Boolean
        If Trim(TP.sRegion) = "Israel" Then
            Return False
        Else
            Return True
        End If
    End Function

    Public Property HebDate() As Hebrew_Date
        Get
            Return MyHebDate
        End Get
        Set(ByVal value As Hebrew_Date)
            ' A rejected value leaves the old date in place and only shows a message when
            ' ShowMsgBox is set. Day is checked against 1 to 30 for every month. The month limit
            ' is taken from HebMonthsCount before the year itself is checked. For example, month
            ' 13 is refused in any year where that count is 12.
            If value.Day > 30 Or value.Day < 1 Then
                If ShowMsgBox Then MsgBox(CStr(value.Day) & " יום לא חוקי")
                Exit Property
            End If
            If value.Month > HebMonthsCount(value.Year) Or value.Month < 1 Then
                If ShowMsgBox Then MsgBox(CStr(value.Month) & " חודש לא חוקי")
                Exit Property
            End If
            If value.Year > 6000 Or value.Year <= 0 Then
                If ShowMsgBox Then MsgBox(CStr(value.Year) & " שנה לא חוקית")
                Exit Property
            End If
            MyHebDate = value
        End Set
    End Property

    Public ReadOnly Property YearSimanStr() As String
        Get
            If Password_Is_True = False Then Return ""
            Return YearSimanString(MyHebDate.Year)
        End Get
    End Property

    ''' <summary>
    ''' Language 1 yields Hebrew-letter numerals, and Substring(2, …) drops the first two characters
    ''' of the year string, which must therefore be at least two characters long. Any other value
    ''' gives the numeric form day-month-year with a French month name, for example "5-" &amp; month
    ''' &amp; "-5776".
    ''' </summary>
    Public ReadOnly Property DateString(ByVal Language As Byte) As String
        Get
            If Password_Is_True = False Then Return ""
            With HebDate
                Select Case Language
                    Case 1
                        Dim GYear As String
                        GYear = Gim(.Year, True)
                        Return Gim(.Day, True) & " " & HebMonthNameHeb(.Year, .Month, False) & " " & GYear.Substring(2, GYear.Length - 2)
                    Case Else
                        Return CStr(.Day) & "-" & HebMonthNameFrench(.Year, .Month) & "-" & CStr(.Year)
                End Select
            End With
        End Get
    End Property

    ''' <summary>
    ''' The setter replaces the whole date from DateToHebrew_Date and bypasses the range checks of
    ''' the HebDate setter. The getter converts back with the same zone.
    ''' </summary>
    Public Property CivilDate(ByVal TimeZone As Single) As Date
        Get
            Return HebDateToDate(MyHebDate, TimeZone)
        End Get
        Set(ByVal value As Date)
            MyHebDate = DateToHebrew_Date(value, TimeZone)
        End Set
    End Property

    ''' <summary>
    ''' Only Zioni is taken from the caller. The other DayNamePro flags come from parsing "x", and
    ''' the minhag text is fixed.
    ''' </summary>
    Public ReadOnly Property Description(ByVal TimeZone As Single, ByVal Chool As Boolean, ByVal Zioni As Boolean) As String
        Get
            If Password_Is_True = False Then Return ""
            Dim wDay As Short
            wDay = HebDateToDay(MyHebDate, TimeZone)
            Dim Pro As DayNamePro = StringToDayNamePro("x")
            Pro.Zioni = Zioni
            Return HebDayDescription(MyHebDate, wDay, Chool, "אשכנז", DayNameProToString(Pro), "")
        End Get
    End Property

    ''' <summary>
    ''' Only Language 0 (English) requests English parasha names; every other code passes False.
    ''' </summary>
    Public ReadOnly Property Parasha(ByVal Chool As Boolean, ByVal Language As Byte) As String
        Get
            If Password_Is_True = False Then Return ""
            Return ChangeParashaName(ModHebDate.Parasha(MyHebDate, Chool, False), Language = cLanguage.English)
        End Get
    End Property

    Public ReadOnly Property Haftara(ByVal Chool As Boolean, ByVal Language As Byte, ByVal Minhag As String) As String
        Get
            If Password_Is_True = False Then Return ""
            Return HaftaraString(MyHebDate, Minhag, Chool, Language, False, False, False)
        End Get
    End Property

    Public ReadOnly Property Chag(ByVal Chool As Boolean) As String
        Get
            With HebDate
                If Password_Is_True Then
                    Return ModHebDate.Chag(.Year, .Month, .Day, Chool)
                Else
                    Return ""
                End If
            End With
        End Get
    End Property

    ''' <summary>
    ''' The civil date is computed with the summer offset included, even when the password check
    ''' then returns "".
    ''' </summary>
    Public ReadOnly Property GetDayTypeString(ByVal Chool As Boolean, ByVal TP As PlaceProperties) As String
        Get
            Dim TZ As Single = TP.nTimeZone + TP.nSummer
            Dim CivilD As Civil_Date = HebDateToCivilDate(MyHebDate, TZ)
            If Password_Is_True Then
                Return GetDayType(CivilD, Chool, TZ)
            Else
                Return ""
            End If
        End Get
    End Property

    ''' <summary>
    ''' The angle from zConsiderLocationAlt is the sun altitude at which Set_Rise_JD finds setting.
    ''' TimeOption is appended to "Time/" to pick the output format.
    ''' </summary>
    Public ReadOnly Property Sunset(ByVal TP As PlaceProperties, ByVal ConsiderLocationAlt As Boolean, ByVal TimeOption As String) As String
        Get
            If Password_Is_True = False Then Return ""
            Dim JD As Double = Me(TP.nTimeZone + TP.nSummer)
            Dim DH As Single = zConsiderLocationAlt(TP.iHeight, ConsiderLocationAlt)
            Return JdToZman(ModAstroFunction.Set_Rise_JD(JD, TP, StarName:="Sun", Set_Rise_Angle:=DH, SettingOrRising:="Setting"), TP, "Time/" & TimeOption)
        End Get
    End Property

    ''' <summary>
    ''' Same as Sunset except that it searches for "Rising" from the same Julian day.
    ''' </summary>
    Public ReadOnly Property Sunrise(ByVal TP As PlaceProperties, ByVal ConsiderLocationAlt As Boolean, ByVal TimeOption As String) As String
        Get
            If Password_Is_True = False Then Return ""
            Dim JD As Double = Me(TP.nTimeZone + TP.nSummer)
            Dim DH As Single = zConsiderLocationAlt(TP.iHeight, ConsiderLocationAlt)
            Return JdToZman(ModAstroFunction.Set_Rise_JD(JD, TP, StarName:="Sun", Set_Rise_Angle:=DH, SettingOrRising:="Rising"), TP, "Time/" & TimeOption)
        End Get
    End Property

    ''' <summary>
    ''' Transit of the sun is used without any height correction.
    ''' </summary>
    Public ReadOnly Property Midday(ByVal TP As PlaceProperties, ByVal TimeOption As String) As String
        Get
            If Password_Is_True = False Then Return ""
            Return JdToZman(Transit_JD(Me(TP.nTimeZone + TP.nSummer), TP, StarName:="Sun"), TP, "Time/" & TimeOption)
        End Get
    End Property

    ''' <summary>
    ''' For height h the angle is -0.833 - sign(h)·0.0353·√|h|, so a higher place gives a lower
    ''' angle. For example, h = 100 gives -0.833 - 0.353 = -1.186, and h = -25 gives -0.833 + 0.1765
    ''' = -0.6565. h = 0 returns -0.833 exactly. The caller's Integer height must fit in a Short.
    ''' </summary>
    Private Function zConsiderLocationAlt(ByVal iHeight As Short, ByVal ConsiderLocationAlt As Boolean) As Single
        Const num As Single = -0.833
        If ConsiderLocationAlt Then
            Dim A As Single = Math.Sign(iHeight) * 0.0353 * Math.Sqrt(Math.Sign(iHeight) * iHeight)
            Return num - A
        Else
            Return num
        End If
    End Function

    ''' <summary>
    ''' Only the password is handled here, and the date stays all zero until assigned.
    ''' </summary>
    Public Sub New(ByVal Password As String)
        Check_Password(Password)
    End Sub

End Class
