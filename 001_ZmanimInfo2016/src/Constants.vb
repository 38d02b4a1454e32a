''' <summary>
''' Holds string constants in two classes with no methods. N carries key names, the Sunset and
''' Sunrise mode names and the rounding-rule names. Vop carries view-option names: clock formats,
''' calendar fields and study schedules. Because every member is a Const string, any comparison
''' against one sees only its value, not its identifier. Several values differ from their
''' identifiers and a few values repeat, so two different constants can compare equal.
''' </summary>
Public Class N
    Private P As String = "٠١٢٣٤٥٦٧٨٩"

    Public Const CN_ZmanName As String = "ZmanName"
    Public Const CN_Text As String = "Text"
    Public Const CN_ID As String = "ID"
    Public Const CN_FixedMinutesAddition As String = "FixedMinutesAddition"
    Public Const CN_RelativeHoursAddition As String = "RelativeHoursAddition"
    Public Const CN_RelHoursForDay As String = "RelHoursForDay"
    Public Const CN_ViewOption As String = "ViewOption"
    Public Const CN_RoundRule As String = "RoundRule"
    Public Const CN_ZmanDisplay As String = "ZmanDisplay"
    ''' <summary>
    ''' The value is FilterByRealZman, not the identifier's wording FilterByCalcZman, so text
    ''' matched against this constant must use the value's wording.
    ''' </summary>
    Public Const CN_FilterByCalcZman As String = "FilterByRealZman"
    Public Const CN_PlaceHeightCal As String = "PlaceHeightCal"

    ''' <summary>
    ''' The value keeps the identifier's exact spelling, so respelling the value would stop it
    ''' equalling any text written with the current spelling.
    ''' </summary>
    Public Const CN_SpecialLoaction As String = "SpecialLoaction"

    Public Const CN_Earliest As String = "Earliest"
    Public Const CN_SubtractMinutesByPlaceDT As String = "SubtractMinutesByPlaceDT"
    ''' <summary>
    ''' The value is the word Hebrew rather than HebName; Vop.cHebrew holds the same value, so the
    ''' two compare equal as strings.
    ''' </summary>
    Public Const CN_HebName As String = "Hebrew"
    ''' <summary>
    ''' The value is English, not EngName, following the same pattern as CN_HebName.
    ''' </summary>
    Public Const CN_EngName As String = "English"
    Public Const CN_Region As String = "Region"
    Public Const Mode_Sunset As String = "Sunset"
    Public Const Mode_Sunrise As String = "Sunrise"
    Public Const CN_BaseTime_Properties As String = "BaseTime_Properties"
    Public Const CN_StartTime_Properties As String = "StartTime_Properties"
    Public Const CN_EndTime_Properties As String = "EndTime_Properties"
    Public Const CN_Lang As String = "Lang"
    Public Const CN_Today_Is As String = "Today_Is"
    Public Const CN_Tommorow_Is As String = "Tommorow_Is"
    Public Const CN_Details As String = "Details"
    Public Const CN_From_1_to_7 As String = "From_1_to_7"
    Public Const CN_Special_Day As String = "Special_Day"
    Public Const CN_Comments As String = "Comments"
    Public Const Consider_Height_On_Sunset As String = "Consider_Height_On_Sunset"
    Public Const Candle_Light_Time As String = "Candle_Light_Time"
    Public Const Chabad As String = "Chabad"

    ' RoundRule Names
    Public Const RoundRule_Next As String = "Next"
    Public Const RoundRule_Closest As String = "Closest"
    ''' <summary>
    ''' The value is spelled Previos, as in the identifier; anything compared with it must use that
    ''' exact spelling to match.
    ''' </summary>
    Public Const RoundRule_Previos As String = "Previos"

End Class

''' <summary>
''' Vop values mostly use spaces between words, while Otiyot_Hayom, Amood_Yomi_Bably,
''' Dirshu_Daf_Yomi_BaHalacha and the tak_ group keep underscores, so one blanket replace cannot
''' convert between identifier and value.
''' </summary>
Public Class Vop
    Private P As String = "٠١٢٣٤٥٦٧٨٩"

    Public Const CurrentTime As String = "CurrentTime"
    Public Const BarMitzvaAfter As String = "Bar Mitzva After"
    Public Const BarMitzvaBefore As String = "Bar Mitzva Before"
    Public Const cCivil As String = "Civil"
    Public Const cHebrew As String = "Hebrew"
    Public Const cLimudim As String = "Limudim"
    Public Const cTime As String = "Time"
    Public Const cAstronomy As String = "Astronomy"
    Public Const cTokachinsky As String = "Tokachinsky"
    Public Const Barech_Alenu As String = "Barech Alenu"
    Public Const Begin_Kiddush_3 As String = "Begin Kiddush 3"
    Public Const Begin_Kiddush_7 As String = "Begin Kiddush 7"
    Public Const ChagOrChol As String = "ChagOrChol"
    ''' <summary>
    ''' Civil_Month, Heb_Month and Month all hold the value Month, so a string comparison cannot
    ''' tell them apart; only the constant chosen in code distinguishes them.
    ''' </summary>
    Public Const Civil_Month As String = "Month"
    ''' <summary>
    ''' The doubled ampersand is two characters in the string; if this text is placed on a Windows
    ''' Forms control, &amp;&amp; is shown as a single ampersand instead of marking an access key.
    ''' </summary>
    Public Const Civil_Month_a_Year As String = "Civil Month && Year"
    Public Const Daf_Yerushalmi As String = "Daf Yerushalmi"
    Public Const Daf_Yomi_Bably As String = "Daf Yomi Bably"
    Public Const Daily_Mishna_Yomit As String = "Mishna Yomit"
    Public Const Day_a_Month As String = "Day && Month"
    Public Const Day_a_Month_a_Year As String = "Day && Month && Year"
    Public Const Day_of_month As String = "Day of month"
    Public Const Day_of_week As String = "Day of week"
    Public Const Days_from_Hyear_start As String = "Days from Hyear start"
    Public Const Days_from_year_start As String = "Days from year start"
    Public Const Description As String = "Description"
    Public Const Description_Parasha As String = "Description && Parasha"
    Public Const End_Kiddush As String = "End Kiddush"
    Public Const End_Kiddush_15 As String = "End Kiddush 15"
    Public Const FixedText As String = "Fixed Text"
    ''' <summary>
    ''' The h12h and h24h groups pair a clock style with a rounding choice: closest, next or
    ''' previous minute, with seconds, or quarter steps. The Previous values are spelled mintue and
    ''' must be matched exactly as written.
    ''' </summary>
    Public Const h12h_15_30_45 As String = "12h 15 30 45"
    Public Const h12h_Closest_minute_Plus_Sign As String = "12h Closest minute Plus Sign"
    Public Const h12h_Closest_minute As String = "12h Closest minute"
    Public Const h12h_Next_minute As String = "12h Next minute"
    Public Const h12h_Previous_mintue As String = "12h Previous mintue"
    Public Const h12h_with_seconds As String = "12h with seconds"
    Public Const h12h_ampm_Closest_minute As String = "12h ampm Closest minute"
    Public Const h12h_ampm_Next_minute As String = "12h ampm Next minute"
    Public Const h12h_ampm_Previous_mintue As String = "12h ampm Previous mintue"
    Public Const h12h_ampm_with_seconds As String = "12h ampm with seconds"
    ''' <summary>
    ''' Holds the quarter, half and three-quarter fraction characters, which lie outside ASCII, so
    ''' any file or stream storing this value needs an encoding that preserves them.
    ''' </summary>
    Public Const h12h1_4_1_2_3_4 As String = "12h ¼ ½ ¾"
    Public Const h24h_15_30_45 As String = "24h 15 30 45"
    Public Const h24h_Closest_minute As String = "24h Closest minute"
    Public Const h24h_Closest_minute_Plus_Sign As String = "24h Closest minute Plus Sign"
    Public Const h24h_Next_minute As String = "24h Next minute"
    Public Const h24h_Previous_mintue As String = "24h Previous mintue"
    Public Const h24h_with_seconds As String = "24h with seconds"
    Public Const h24h1_4_1_2_3_4 As String = "24h ¼ ½ ¾"
    Public Const Halacha_Yomit As String = "Halacha Yomit"
    Public Const Halacha_Yomit_Weekly As String = "Halacha Yomit Weekly"
    Public Const Chumash As String = "Chumash"
    Public Const Tanya As String = "Tanya"
    Public Const Tehilim As String = "Tehilim"
    Public Const Tzadikim As String = "Tzadikim"
    Public Const Heb_Month As String = "Month"
    Public Const Heb_Month_a_Year As String = "Heb Month && Year"
    Public Const Heb_Month_a_Year_Weekly As String = "Heb Month && Year Weekly"
    ''' <summary>
    ''' This is the only identifier with a _key suffix; its value drops the suffix and holds
    ''' Otiyot_Hayom.
    ''' </summary>
    Public Const Otiyot_Hayom_key As String = "Otiyot_Hayom"
    Public Const Kriat_Hatora As String = "Kriat Hatora"
    Public Const PrayChanges As String = "PrayChanges"
    Public Const LevanaZmanim As String = "Levana Zmanim"
    Public Const Mashiv_Haruach As String = "Mashiv Haruach"
    Public Const Molad As String = "Molad"
    Public Const Molad_0 As String = "Molad_0"
    Public Const Month As String = "Month"
    Public Const Month_a_Day As String = "Month && Day"
    Public Const Month_a_Day_a_Year As String = "Month && Day && Year"
    Public Const Moon_Rising As String = "Moon Rising"
    Public Const Moon_Setting As String = "Moon Setting"
    Public Const Moon_Transit As String = "Moon Transit"
    Public Const NextParashaIfChag As String = "Next Parasha If Chag"
    Public Const Parasha As String = "Parasha"
    Public Const Personal As String = "Personal"
    Public Const PirkeAvot As String = "Pirke Avot"
    Public Const Rambam_3_pereq As String = "Rambam 3 pereq"
    Public Const Rambam_daily_pereq As String = "Rambam daily pereq"
    Public Const Rambam613 As String = "Rambam 613"
    Public Const Real_Tkufa As String = "Real Tkufa"
    Public Const RelativeHour As String = "Relative Hour"
    Public Const Sefirat_Haomer As String = "Sefirat Haomer"
    Public Const Haftara_Ashkenazim As String = "Haftara Ashkenazim"
    Public Const Haftara_Sepharadim As String = "Haftara Sepharadim"
    Public Const Tachanun As String = "Tachanun"
    Public Const Tachanun_Mincha As String = "Tachanun Mincha"
    ''' <summary>
    ''' Tak_Alot starts with a capital T while the other tak_ values are lower case, so a
    ''' case-sensitive comparison treats this prefix differently from the rest.
    ''' </summary>
    Public Const Tak_Alot As String = "Tak_Alot"
    Public Const tak_Mg As String = "tak_Mg"
    Public Const tak_Motzae As String = "tak_Motzae"
    Public Const tak_Sof_KS As String = "tak_Sof_KS"
    Public Const tak_Sof_KS_GR As String = "tak_Sof_KS_GR"
    Public Const tak_Sof_TF_GR As String = "tak_Sof_TF_GR"
    Public Const tak_Sunrise As String = "tak_Sunrise"
    Public Const tak_Sunset As String = "tak_Sunset"
    ''' <summary>
    ''' The value is Weeks numbers, which differs from the identifier, whereas Week_number_Heb uses
    ''' its own separate wording.
    ''' </summary>
    Public Const Week_number_Civil As String = "Weeks numbers"
    Public Const Week_number_Heb As String = "Week Number Heb"
    Public Const Weekly_Daf_Yomi As String = "Weekly Daf Yomi"
    Public Const Weekly_Mishna_Yomit As String = "Weekly Mishna Yomit"
    Public Const CivilMonthTitle As String = "Civil Month Title"
    Public Const Amood_Yomi_Bably As String = "Amood_Yomi_Bably"
    Public Const Dirshu_Daf_Yomi_BaHalacha As String = "Dirshu_Daf_Yomi_BaHalacha"
    Public Const Year As String = "Year"

End Class
