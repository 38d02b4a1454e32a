''' <summary>
''' Groups the program's plain data records as structures nested in one class. Their Dim fields are
''' public, so callers fill and read them directly, and as value types they are copied on assignment
''' and when passed ByVal. Other classes import CSS to use them unqualified. cHebrewDate keeps one
''' Hebrew_Date and reads the time zone, summer offset, height and region of a PlaceProperties.
''' cShabatTimes passes Civil_Date and PlaceProperties into zmanim calculations and sets
''' ConsiderLocationAlt on a BaseTime template. The records carry no validation of their own;
''' cHebrewDate's HebDate setter adds it for Hebrew_Date.
''' </summary>
Public Class CSS

Public Structure EvtenexClientData

    Dim clName As String
    Dim Contact As String
    Dim Email As String
    Dim Address As String
    Dim Phone As String
    Dim CityState As String
    Dim clID As String
    Dim Client_Folder As String
    Dim LastUpdate As String
    Dim clAdv As String
    Dim Mobile As Boolean
    Dim IsEvtenex As String
    Dim Website As String
    Dim MacAddress As String
    Dim Client_Status As String
    Dim Installation_date As Date
    Dim Expiration_date As Date
    Dim Service_Right As Date
    Dim Styles_Count As Integer
    Dim Mobile_Data As Boolean

End Structure

Public Structure Civil_Date
    Dim Day As Short
    Dim Month As Short
    Dim Year As Short
    Dim Hours As Double
End Structure

Public Structure Date_And_Message

    Dim dDate As Civil_Date
    Dim tText As String

End Structure

Public Structure Hebrew_Date
    Dim Day As Short
    Dim Month As Short
    Dim Year As Short
    Dim Hours As Double
    Dim DayOfWeek As Short
End Structure

Public Structure Hebrew_Date_1
    Dim Day As Short
    Dim Month As Short
    Dim Adar As Short
    Dim Year As Short
    Dim Hours As Double
    Dim DayOfWeek As Short
End Structure

Public Structure Book
    Dim Name As String
    Dim NumberPages As Short
    Dim PageNum1 As Boolean
End Structure


Public Structure StarData
    Dim Longitude As Double
    Dim Latitude As Double
    Dim RightAscension As Double
    Dim Declination As Double
    Dim GeoAltitude As Double
    Dim Parallax As Double
    Dim Refraction As Double
    Dim Altitude As Double
    Dim Azimuth As Double
    Dim HourAngle As Double
End Structure

Public Structure PlaceProperties
    Dim HebName As String
    Dim EngName As String
    Dim nLongitude As Single
    Dim nLatitude As Single
    Dim nTimeZone As Single
    Dim nSummer As Single
    Dim iHeight As Integer
    Dim Candle_Light_Time As Integer
    Dim sRegion As String
    Dim sTag As String
    Dim ConsiderHeightOnSunset As Boolean

End Structure

Public Structure DayNamePro
    Dim Zioni As Boolean
    Dim EruvTavshilin As Boolean
    Dim YmeRoshChodesh As Boolean
    Dim ShabatMevarchin As Boolean
    Dim Hilulot As Boolean
    Dim Nesieem As Boolean
    Dim Shovavim As Boolean
    Dim Bahab As Boolean
    Dim GeshamimChool As Boolean
    Dim DayDescription As Boolean
    Dim YomKipurKatan As Boolean
End Structure

Public Structure StringAndNumber
    Dim Str As String
    Dim Num As Short
End Structure

Public Structure TwoStrings
    Dim A As String
    Dim B As String
End Structure

Public Structure StringAndNumberAndBoolean
    Dim Str As String
    Dim Num As Short
    Dim Bool As Boolean
End Structure


Public Structure BaseTime
    Dim Type As String
    Dim Num As Single
    Dim SetOrRiseAltitude As Single
    Dim ConsiderLocationAlt As CheckState
    Dim JD As Double
    Dim HasMaxTime As Boolean
    Dim MaxTimeSeconds As Integer
End Structure

Public Structure HaftaraData
    Dim sParasha As String
    Dim sAshknazPasuq As String
    Dim sAshknazPereq As String
    Dim sSpharadPasuq As String
    Dim sSpharadPereq As String
    Dim sChabadPasuq As String
End Structure

End Class
