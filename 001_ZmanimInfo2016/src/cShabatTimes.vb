' Computes Shabbat start, sunset and Shabbat end as TimeSpans for a PlaceProperties. Each method
' takes a BaseTime template from ModCalculateZmanim (sunset or Temp8_5). It copies the location's
' ConsiderHeightOnSunset into the template, runs CalcBaseTime on a Julian day, converts with
' NjdToTimeSpan and then shifts by minutes. The offsets are held in per-instance settings: 18
' minutes before sunset, end type 8_5, and 72 minutes after sunset. The Civil_Date overloads build
' the Julian day with nTimeZone alone, without nSummer, while the Double overloads take a Julian
' day the caller has already computed.
Imports System.Windows.Forms
Imports Zmanim_Info_2016.CSS
Public Class cShabatTimes
    ''' <summary>
    ''' Minutes subtracted from sunset to give the start time.
    ''' </summary>
    Private myMinutesBeforeSunset As Short = 18
    ''' <summary>
    ''' Selects both the template used for the end time and whether prFixedMinutesAfterSunset is
    ''' added.
    ''' </summary>
    Private myShabatEndType As String = ShabatEndType_8_5
    Public Property prMinutesBeforeSunset As Short
        Get
            Return myMinutesBeforeSunset
        End Get
        Set
            myMinutesBeforeSunset = Value
        End Set
    End Property

    ''' <summary>
    ''' Only these two strings are recognised. Any other end type keeps the initial sunset template
    ''' without the height setting, and Case Else then still adds the fixed minutes.
    ''' </summary>
    Public Const ShabatEndType_8_5 As String = "Shabat_End_Type_8_5"
    Public Const ShabatEndType_Fixed As String = "Shabat_End_Type_Fixed"

    Public Property prShabatEndType As String
        Get
            Return myShabatEndType
        End Get
        Set
            myShabatEndType = Value
        End Set
    End Property


    ''' <summary>
    ''' Added to sunset for every end type except ShabatEndType_8_5.
    ''' </summary>
    Private myFixedMinutesAfterSunset As Short = 72
    Public Property prFixedMinutesAfterSunset As Short
        Get
            Return myFixedMinutesAfterSunset
        End Get
        Set
            myFixedMinutesAfterSunset = Value
        End Set
    End Property

    Private myAddMinutesForMotzash As Short = 0
    ''' <summary>
    ''' For example, with sunset at 16:40 and the default 18 minutes, the start time is 16:22.
    ''' </summary>
    Public Function ShabatStartTime(ByVal SelDate As Civil_Date, ByVal myLocation As PlaceProperties) As TimeSpan
        Dim TempSunset As BaseTime = ModCalculateZmanim.TempSunset()
        TempSunset.ConsiderLocationAlt = CboolToThreeStates(myLocation.ConsiderHeightOnSunset)
        Return NjdToTimeSpan(CalcBaseTime(CivilDateToJD(SelDate, myLocation.nTimeZone), TempSunset, myLocation, ""), myLocation).Subtract(System.TimeSpan.FromMinutes(prMinutesBeforeSunset))
    End Function
    Public Function ShabatStartTime(ByVal SelJD As Double, ByVal myLocation As PlaceProperties) As TimeSpan
        Dim TempSunset As BaseTime = ModCalculateZmanim.TempSunset()
        TempSunset.ConsiderLocationAlt = CboolToThreeStates(myLocation.ConsiderHeightOnSunset)
        Return NjdToTimeSpan(CalcBaseTime(SelJD, TempSunset, myLocation, ""), myLocation).Subtract(System.TimeSpan.FromMinutes(prMinutesBeforeSunset))
    End Function

    ''' <summary>
    ''' CInt(True) is -1 in VB, so Abs makes it 1 (CheckState.Checked). False stays 0 (Unchecked),
    ''' and Indeterminate is never produced.
    ''' </summary>
    Private Function CboolToThreeStates(ByVal [bool] As Boolean) As System.Windows.Forms.CheckState
        Return Math.Abs(CInt([bool])) 'False>0 True>1
    End Function

    ''' <summary>
    ''' Same calculation as ShabatStartTime without the subtraction.
    ''' </summary>
    Public Function SunSetTime(ByVal SelDate As Civil_Date, ByVal myLocation As PlaceProperties) As TimeSpan
        Dim TempSunset As BaseTime = ModCalculateZmanim.TempSunset()
        TempSunset.ConsiderLocationAlt = CboolToThreeStates(myLocation.ConsiderHeightOnSunset)
        Return NjdToTimeSpan(CalcBaseTime(CivilDateToJD(SelDate, myLocation.nTimeZone), TempSunset, myLocation, ""), myLocation)
    End Function

    ''' <summary>
    ''' When IsRT is 1, prShabatEndType is ignored: the end is sunset plus a constant 72 minutes,
    ''' not prFixedMinutesAfterSunset. Otherwise 8_5 returns the Temp8_5 time unchanged, and the
    ''' fixed type returns sunset plus the setting. For example, sunset at 17:00 with 50 fixed
    ''' minutes gives 17:50.
    ''' </summary>
    Public Function ShabatEndTime(ByVal SelDate As Civil_Date, ByVal myLocation As PlaceProperties, ByVal IsRT As Byte) As TimeSpan
        Dim TempSunset As BaseTime = ModCalculateZmanim.TempSunset()
        If IsRT = 1 Then
            TempSunset = ModCalculateZmanim.TempSunset()
            TempSunset.ConsiderLocationAlt = CboolToThreeStates(myLocation.ConsiderHeightOnSunset)
        Else
            Select Case prShabatEndType
                Case ShabatEndType_8_5
                    TempSunset = ModCalculateZmanim.Temp8_5()
                Case ShabatEndType_Fixed
                    TempSunset = ModCalculateZmanim.TempSunset()
                    TempSunset.ConsiderLocationAlt = CboolToThreeStates(myLocation.ConsiderHeightOnSunset)
            End Select
        End If

        Dim A As TimeSpan = NjdToTimeSpan(CalcBaseTime(CivilDateToJD(SelDate, myLocation.nTimeZone), TempSunset, myLocation, ""), myLocation)
        If IsRT = 1 Then
            Return A.Add(System.TimeSpan.FromMinutes(72))
        Else
            Select Case prShabatEndType
                Case ShabatEndType_8_5
                    Return A
                Case Else
                    Return A.Add(System.TimeSpan.FromMinutes(prFixedMinutesAfterSunset))
            End Select
        End If
    End Function

    ''' <summary>
    ''' Has no IsRT switch, so it always follows prShabatEndType. The JD is used as given.
    ''' </summary>
    Public Function ShabatEndTime(ByVal SelJD As Double, ByVal myLocation As PlaceProperties) As TimeSpan
        Dim TempSunset As BaseTime = ModCalculateZmanim.TempSunset()
        Select Case prShabatEndType
            Case ShabatEndType_8_5
                TempSunset = ModCalculateZmanim.Temp8_5()
            Case ShabatEndType_Fixed
                TempSunset = ModCalculateZmanim.TempSunset()
                TempSunset.ConsiderLocationAlt = CboolToThreeStates(myLocation.ConsiderHeightOnSunset)
        End Select

        Dim A As TimeSpan = NjdToTimeSpan(CalcBaseTime(SelJD, TempSunset, myLocation, ""), myLocation)
        Select Case prShabatEndType
            Case ShabatEndType_8_5
                Return A
            Case Else
                Return A.Add(System.TimeSpan.FromMinutes(prFixedMinutesAfterSunset))
        End Select

    End Function

End Class
