' Builds the text of the Torah reading for one Hebrew date, either in English transliteration or
' in Hebrew. The day is first turned into a holiday description string by HebDayDescription. That
' string picks a fixed set of portions, each with a book, chapter and verse reference, and Chanuka
' days are then passed through ChanukaKriaa. A day whose description matches no Case falls back on
' the weekday: Mondays and Thursdays get the start of the coming Shabbat's parasha, Shabbat gets
' the weekly parasha plus any Rosh Chodesh or special-Shabbat scroll, and other days get an empty
' string. Several scrolls are built as lines joined by vbCrLf, flattened into one line at the end
' and passed through GM.
Imports System.Math
Imports CSS

Partial Public Module ModHebDate
    ''' <summary>
    ''' Wd is a weekday number in which 7 is Shabbat, which is what the Case 7 branch and the 7 - Wd
    ''' offset below rely on. Chool switches the Sukkot Chol Hamoed and Hoshana Rabba portions to
    ''' the schedule one day behind, and it is also passed on to every helper. TextLang picks the
    ''' output language.
    ''' </summary>
    Public Function Kriat_Hatora(Hdate As Hebrew_Date, Wd As Short, Chool As Boolean, Mukafin As Boolean, Optional TextLang As Byte = 1) As String
        ' The holiday key is computed with the Ashkenazi setting passed in literally. The Select
        ' Case below compares it as an exact string, so a description spelled differently from
        ' every Case label goes to Case Else and is read as an ordinary weekday.
        Dim MyHolyDay As String = HebDayDescription(Hdate, Wd, Chool, Nusach_Ashkanz, "", "")
        ' EngLang is True only when TextLang is 0. The default of 1 and every other value give
        ' Hebrew output, while TextLang itself is still passed unchanged to OnlyOneParasha.
        Dim EngLang = TextLang = 0
        Dim Result As String = ""

        ' Several Case lines list spelling variants of the same day, such as forms with and
        ' without בשבת or נדחה. This gives every variant an identical reading instead of sending
        ' it to Case Else.
        Select Case MyHolyDay
            '---------------------------------------
            Case "א׳ דר״ח", "ב׳ דר״ח", "ר״ח"
                If EngLang Then
                    Result = "Tzav Et Bnei Israel"
                    Result &= " (Bamidbar 28,1)"
                Else
                    Result = "צו את בני ישראל"
                    Result &= " (במדבר כח,א)"
                End If
                '---------------------------------------
            Case "א׳ דר״ה בשבת", "א׳ דר״ה"
                If EngLang Then
                    Result = "Sefer A - Vayiera"
                    Result &= " (Bereshit 21,1)"
                    Result &= vbCrLf & "Sefer B - Bachodesh Hashevee"
                    Result &= " (Bamidbar 29,1)"

                Else
                    Result = "ספר א' - וה' פקד את שרה"
                    Result &= " (בראשית כא,א)"
                    Result &= vbCrLf & "ספר ב' - ובחודש השביעי"
                    Result &= " (במדבר כט,א)"
                End If
                '---------------------------------------
            Case "ב׳ דר״ה"
                If EngLang Then
                    Result = "Sefer A - Vayiera"
                    Result &= " (Bereshit 22,1)"
                    Result &= vbCrLf & "Sefer B - Bachodesh Hashevee"
                    Result &= " (Bamidbar 29,1)"

                Else
                    Result = "ספר א' - ויהי אחר הדברים"
                    Result &= " (בראשית כב,א)"
                    Result &= vbCrLf & "ספר ב' - ובחודש השביעי"
                    Result &= " (במדבר כט,א)"
                End If
                '---------------------------------------
            Case "צום גדליה", "צום גדליה נדחה", "צום העשירי", "צום עשרה בטבת", "תענית אסתר מוקדם", "תענית אסתר", "צום י״ז בתמוז", "צום י״ז בתמוז נדחה", "צום י״ז בתמוז (נדחה)"
                If EngLang Then
                    Result = "Vayechal Moshe"
                    Result &= " (Shemot 32,11)"
                    Result &= vbCrLf & "Pesol Lecha"
                    Result &= " (Shemot 34,1)"
                Else
                    Result = "ויחל משה"
                    Result &= " (שמות לב,יא)"
                    Result &= vbCrLf & "פסל לך"
                    Result &= " (שמות לד,א)"
                End If
                '---------------------------------------
            Case "יום כיפור"
                If EngLang Then
                    Result = "Sefer A - Achare Mot"
                    Result &= " (Vayikra 16,1)"
                    Result &= vbCrLf & "Sefer B - Beasor Lachodesh"
                    Result &= " (Bamidbar 29,7)"
                Else
                    Result = "ספר א' - אחרי מות"
                    Result &= " (ויקרא טז,א)"
                    Result &= vbCrLf & "ספר ב' - ובעשור לחודש"
                    Result &= " (במדבר כט,ז)"
                End If
                '---------------------------------------
            Case "א׳ דסוכות", "ב׳ דסוכות", "א׳ דסוכות בשבת"
                If EngLang Then
                    Result = "Sefer A - Shor Oh Kesev"
                    Result &= " (Vayikra 22,26)"
                    Result &= vbCrLf & "Sefer B - Bachamisha Asar"
                    Result &= " (Bamidbar 29,12)"
                Else
                    Result = "ספר א' - שור או כשב"
                    Result &= " (ויקרא כב,כו)"
                    Result &= vbCrLf & "ספר ב' - ובחמשה עשר"
                    Result &= " (במדבר כט,יב)"
                End If
                '--------------------------------------- 
            Case "שבת חוה״מ סוכות"
                If EngLang Then
                    Result = "Sefer A - Re'eh Ata "
                    Result &= " (Shemot 33,12)"
                Else
                    Result = "ספר א' - ראה אתה אומר"
                    Result &= " (שמות לג,יב)"
                End If
                ' The second scroll on Shabbat Chol Hamoed Sukkot is chosen from Hdate.Day alone,
                ' without Chool. For example, the 18th appends the fourth-day portion at Bamidbar
                ' 29,23. A day outside 17 to 20 leaves only the first scroll.
                Select Case Hdate.Day
                    Case 17
                        If EngLang Then
                            Result &= vbCrLf & "Sefer B - Bayom Hashelishi"
                            Result &= " (Bamidbar 29,20)"
                        Else
                            Result &= vbCrLf & "ספר ב' - וביום השלישי"
                            Result &= " (במדבר כט,כ)"
                        End If
                    Case 18
                        If EngLang Then
                            Result &= vbCrLf & "Sefer B - Bayom Hareviee"
                            Result &= " (Bmidbar 29,23)"
                        Else
                            Result &= vbCrLf & "ספר ב' - וביום הרביעי"
                            Result &= " (במדבר כט,כג)"
                        End If
                    Case 19
                        If EngLang Then
                            Result &= vbCrLf & "Sefer B - Bayom Hachamishi"
                            Result &= " (Bamidbar 29,26)"
                        Else
                            Result &= vbCrLf & "ספר ב' - וביום החמישי"
                            Result &= " (במדבר כט,כו)"
                        End If
                    Case 20
                        If EngLang Then
                            Result &= vbCrLf & "Sefer B - Bayom Hashishi"
                            Result &= " (Bamidbar 29,29)"
                        Else
                            Result &= vbCrLf & "ספר ב' - וביום השישי"
                            Result &= " (במדבר כט,כט)"
                        End If
                End Select
                '--------------------------------------- 
            Case "חוה״מ סוכות", "א׳ דחוה״מ סוכות", "ב׳ דחוה״מ סוכות", "ג׳ דחוה״מ סוכות", "ד׳ דחוה״מ סוכות", "ה׳ דחוה״מ סוכות"
                ' Weekday Chol Hamoed Sukkot takes its portion from the day of the month. With
                ' Chool False the 16th reads the second day (29,17) and each later date moves one
                ' step further. With Chool True each date reads the step before, so the 17th gives
                ' 29,17 and the 20th gives 29,26. A date with no matching Case, such as the 16th
                ' with Chool True, leaves Result empty.
                If EngLang Then
                    If Not Chool Then
                        Select Case Hdate.Day
                            Case 16
                                Result = "Bayom Hasheni"
                                Result &= " (Bamidbar 29,17)"
                            Case 17
                                Result = "Bayom Hashelishi"
                                Result &= " (Bamidbar 29,20)"
                            Case 18
                                Result = "Bayom Hareviee"
                                Result &= " (Bmidbar 29,23)"
                            Case 19
                                Result = "Bayom Hachamishi"
                                Result &= " (Bamidbar 29,26)"
                            Case 20
                                Result = "Bayom Hashishi"
                                Result &= " (Bamidbar 29,29)"
                        End Select
                    Else
                        Select Case Hdate.Day
                            Case 17
                                Result = "Bayom Hasheni"
                                Result &= " (Bamidbar 29,17)"
                            Case 18
                                Result &= "Bayom Hashelishi"
                                Result &= " (Bamidbar 29,20)"
                            Case 19
                                Result = "Bayom Hareviee"
                                Result &= " (Bmidbar 29,23)"
                            Case 20
                                Result = "Bayom Hachamishi"
                                Result &= " (Bamidbar 29,26)"
                        End Select
                    End If
                Else
                    If Not Chool Then
                        Select Case Hdate.Day
                            Case 16
                                Result = "וביום השני"
                                Result &= " (במדבר כט,יז)"
                            Case 17
                                Result = "וביום השלישי"
                                Result &= " (במדבר כט,כ)"
                            Case 18
                                Result = "וביום הרביעי"
                                Result &= " (במדבר כט,כג)"
                            Case 19
                                Result = "וביום החמישי"
                                Result &= " (במדבר כט,כו)"
                            Case 20
                                Result = "וביום השישי"
                                Result &= " (במדבר כט,כט)"
                        End Select
                    Else
                        Select Case Hdate.Day
                            Case 17
                                Result = "וביום השני"
                                Result &= " (במדבר כט,יז)"
                            Case 18
                                Result = "וביום השלישי"
                                Result &= " (במדבר כט,כ)"
                            Case 19
                                Result = "וביום הרביעי"
                                Result &= " (במדבר כט,כג)"
                            Case 20
                                Result = "וביום החמישי"
                                Result &= " (במדבר כט,כו)"
                        End Select
                    End If
                End If
                '--------------------------------------- 
            Case "הושענא רבא", "הושענא רבה"
                ' With Chool False, Hoshana Rabba reads the seventh-day portion at Bamidbar 29,32,
                ' the step after the 20th's portion in the table above.
                If Not Chool Then
                    If EngLang Then
                        Result = "Bayom Hasheviee"
                        Result &= " (Bamidbar 29,32)"
                    Else
                        Result = "וביום השביעי"
                        Result &= " (במדבר כט,לב)"
                    End If
                Else
                    ' Outside Israel Hoshana Rabba reads the sixth-day portion, matching the
                    ' one-day lag used for Chol Hamoed above.
                    If EngLang Then
                        Result = "Bayom Hashishi"
                        Result &= " (Bamidbar 29,29)"
                    Else
                        Result = "וביום השישי"
                        Result &= " (במדבר כט,כט)"
                    End If
                End If
                '--------------------------------------- 
            Case "שמ״ע"
                ' Shemini Atzeret labels its second line Maftir rather than Sefer B. Simchat Torah
                ' below needs three scrolls, so its lines run A, B and C, ending with the same
                ' Bamidbar 29,35 passage.
                If EngLang Then
                    Result = "Sefer A - Aser Teaser"
                    Result &= " (Devarim 14,22)"
                    Result &= vbCrLf & "Maftir - Bayom Hashemini"
                    Result &= " (Bamidbar 29,35)"
                Else
                    Result = "ספר א' - עשר תעשר"
                    Result &= " (דברים יד,כב)"
                    Result &= vbCrLf & "מפטיר - ביום השמיני"
                    Result &= " (במדבר כט,לה)"
                End If
                '--------------------------------------- 
            Case "שמ״ת"
                If EngLang Then
                    Result = "Sefer A - Zot Haberacha"
                    Result &= " (Devarim 33,1)"
                    Result &= vbCrLf & "Sefer B - Bereshit"
                    Result &= " (Bereshit 1,1)"
                    Result &= vbCrLf & "Sefer C - Bayom Hashemini"
                    Result &= " (Bamidbar 29,35)"
                Else
                    Result = "ספר א' - וזאת הברכה"
                    Result &= " (דברים לג,א)"
                    Result &= vbCrLf & "ספר ב' - בראשית ברא"
                    Result &= " (בראשית א,א)"
                    Result &= vbCrLf & "ספר ג' - ביום השמיני"
                    Result &= " (במדבר כט,לה)"
                End If
                '--------------------------------------- 
            Case "א׳ דחנוכה" '1st day of Channuka
                If EngLang Then
                    Result = "Vayehi Beyom Kalot Meshe"
                    Result &= " (Bamidbar 7,1)"
                Else
                    Result = "ויהי ביום כלות משה"
                    Result &= " (במדבר ז,א)"
                End If
                Result = ChanukaKriaa(Result, Wd, Hdate, Chool, EngLang)
                '--------------------------------------- 
            Case "ב׳ דחנוכה" '2nd day of Channuka
                If EngLang Then
                    Result = "Bayom Hasheni"
                    Result &= " (Bamidbar 7,18)"
                Else
                    Result = "ביום השני"
                    Result &= " (במדבר ז,יח)"
                End If
                Result = ChanukaKriaa(Result, Wd, Hdate, Chool, EngLang)
                '--------------------------------------- 
            Case "ג׳ דחנוכה"
                If EngLang Then
                    Result = "Bayom Hasheleshi"
                    Result &= " ( Bamodbar 7,24)"
                Else
                    Result = "ביום השלישי"
                    Result &= " (במדבר ז,כד)"
                End If
                Result = ChanukaKriaa(Result, Wd, Hdate, Chool, EngLang)
                '--------------------------------------- 
            Case "ד׳ דחנוכה"
                If EngLang Then
                    Result = "Bayom Hareviee"
                    Result &= " (Bamidbar 7,30)"
                Else
                    Result = "ביום הרביעי"
                    Result &= " (במדבר ז,ל)"
                End If
                Result = ChanukaKriaa(Result, Wd, Hdate, Chool, EngLang)
                '--------------------------------------- 
            Case "ה׳ דחנוכה ערב ר״ח", "ה׳ דחנוכה ערב ראש חודש"
                If EngLang Then
                    Result = "Bayom Hachamishi"
                    Result &= " (Bamidbar 7,36)"
                Else
                    Result = "ביום החמישי"
                    Result &= " (במדבר ז,לו)"
                End If
                Result = ChanukaKriaa(Result, Wd, Hdate, Chool, EngLang)
                '--------------------------------------- 
            Case "ו׳ דחנוכה ר״ח", "ו׳ דחנוכה ראש חודש"
                If EngLang Then
                    Result = "Bayom Hashishi"
                    Result &= " (Bamidbar 7,42)"
                Else
                    Result = "ביום השישי"
                    Result &= " (במדבר ז,מב)"
                End If
                Result = ChanukaKriaa(Result, Wd, Hdate, Chool, EngLang)
                '--------------------------------------- 
            Case "ז׳ דחנוכה", "ז׳ דחנוכה ר״ח", "ז׳ דחנוכה ראש חודש"
                If EngLang Then
                    Result = "Bayom Hasheviee"
                    Result &= " (Bamidbar 7,48)"
                Else
                    Result = "ביום השביעי"
                    Result &= " (במדבר ז,מח)"
                End If
                Result = ChanukaKriaa(Result, Wd, Hdate, Chool, EngLang)
                '--------------------------------------- 
            Case "זאת חנוכה"
                If EngLang Then
                    Result = "Bayom Hashemini"
                    Result &= " (Bamidbar 7,54)"
                Else
                    Result = "ביום השמיני"
                    Result &= " (במדבר ז,נד)"
                End If
                Result = ChanukaKriaa(Result, Wd, Hdate, Chool, EngLang)
                '--------------------------------------- 
            Case "פורים"
                If EngLang Then
                    Result = "Vayavo Amalek"
                    Result &= " (Shemot 17,8)"
                Else
                    Result = "ויבוא עמלק"
                    Result &= " (שמות יז,ח)"
                End If
                '--------------------------------------- 
            Case "שושן פורים" 'Always mukafin
                If EngLang Then
                    Result = "Bamukafin: Vayavo Amalek"
                    Result &= " (Shemot 17,8)"
                Else
                    Result = "במוקפין: ויבוא עמלק"
                    Result &= " (שמות יז,ח)"
                End If
                '--------------------------------------- 
            Case "א׳ דפסח בשבת", "א׳ דפסח" '1st day of Pessach
                If EngLang Then
                    Result = "Sefer A - Mishchu Vekechu"
                    Result &= " (Shemot 12,21)"
                    Result &= vbCrLf & "Sefer B - Bachodesh Harishon"
                    Result &= " (Bamidbar 28,16)"
                Else
                    Result = "ספר א' - משכו וקחו"
                    Result &= " (שמות יב,כא)"
                    Result &= vbCrLf & "ספר ב' - ובחודש הראשון"
                    Result &= " (במדבר כח,טז)"
                End If
                '--------------------------------------- 
            Case "ב׳ דפסח"
                If EngLang Then
                    Result = "Sefer A - Shor oh Kesev"
                    Result &= " (Vayikra 22,26)"
                    Result &= vbCrLf & "Sefer B - Bachodesh Harishon"
                    Result &= " (Bamidbar 28,16)"

                Else
                    Result = "ספר א' - שור או כשב"
                    Result &= " (ויקרא כב,כו)"
                    Result &= vbCrLf & "ספר ב' - ובחודש הראשון"
                    Result &= " (במדבר כח,טז)"
                End If
                '--------------------------------------- 
            Case "שבת חוה״מ פסח"
                If EngLang Then
                    Result = "Sefer A - Re'eh Ata Omer"
                    Result &= " (Shemot 33,12)"
                    Result &= vbCrLf & "Sefer B - Vehikravtem"
                    Result &= " (Bamidbar 28,19)"
                Else
                    Result = "ספר א' - ראה אתה אומר"
                    Result &= " (שמות לג,יב)"
                    Result &= vbCrLf & "ספר ב' - והקרבתם"
                    Result &= " (במדבר כח,יט)"
                End If
                '--------------------------------------- 
            Case "חוה״מ פסח", "א׳ דחוה״מ פסח", "ב׳ דחוה״מ פסח", "ג׳ דחוה״מ פסח", "ד׳ דחוה״מ פסח", "ה׳ דחוה״מ פסח"
                ' The first scroll is chosen by date, and on the 18th and 19th also by weekday.
                ' Vehikravtem is appended after this Select for every date, including one with no
                ' Case here.
                Select Case Hdate.Day
                    Case 16
                        If EngLang Then
                            Result = "Sefer A - Shor oh Kesev"
                            Result &= " (Vayikra 22,26)"
                        Else
                            Result = "ספר א' - שור או כשב"
                            Result &= " (ויקרא כב,כו)"
                        End If
                    Case 17
                        If EngLang Then
                            Result = "Sefer A - Kadesh li Kol Bechor"
                            Result &= " (Shemot 13,1)"
                        Else
                            Result = "ספר א' - קדש לי כל בכור"
                            Result &= " (שמות יג,א)"
                        End If
                    Case 18
                        ' Wd 1 on the 18th means the 17th was Shabbat, which is handled by the
                        ' separate Shabbat case, so Kadesh Li moves from the 17th to the 18th. For
                        ' example, 18 Nisan on a Sunday yields Kadesh Li (Shemot 13,1) instead of
                        ' Im Kesef.
                        If Wd = 1 Then
                            If EngLang Then
                                Result = "Sefer A - Kadesh li kol bechor"
                                Result &= " (Shemot 13,1)"
                            Else
                                Result = "ספר א' - קדש לי כל בכור"
                                Result &= " (שמות יג,א)"
                            End If
                        Else
                            If EngLang Then
                                Result = "Sefer A - Im kesef"
                                Result &= " (Shemot 22,24)"
                            Else
                                Result = "ספר א' - אם כסף"
                                Result &= " (שמות כב,כד)"
                            End If
                        End If
                    Case 19
                        ' Wd 2 on the 19th means the 17th was again Shabbat. The portions are
                        ' therefore one day late, and the 19th reads Im Kesef instead of Pesol
                        ' Lecha. For example, 19 Nisan on a Monday gives Im Kesef (Shemot 22,24)
                        ' followed by Vehikravtem.
                        If Wd = 2 Then
                            If EngLang Then
                                Result = "Sefer A - Im kesef"
                                Result &= " (Shemot 22,24)"
                            Else
                                Result = "ספר א' - אם כסף"
                                Result &= " (שמות כב,כד)"
                            End If

                        Else
                            If EngLang Then
                                Result = "Sefer A - Pesol Lecha"
                                Result &= " (Shemot 34,1)"
                            Else
                                Result = "ספר א' - פסל לך"
                                Result &= " (שמות לד,א)"
                            End If
                        End If
                    Case 20
                        If EngLang Then
                            Result = "Sefer A - Bemidbar Sinay"
                            Result &= " (Bamidbar 9,1)"
                        Else
                            Result = "ספר א' - במדבר סיני"
                            Result &= " (במדבר ט,א)"
                        End If
                End Select
                If EngLang Then
                    Result &= vbCrLf & "Sefer B - Vehikravtem"
                    Result &= " (Bamidbar 28,19)"
                Else
                    Result &= vbCrLf & "ספר ב' - והקרבתם"
                    Result &= " (במדבר כח,יט)"
                End If
                '--------------------------------------- 
            Case "ז׳ דפסח בשבת", "ז׳ דפסח", "שביעי של פסח"
                If EngLang Then
                    Result = "Sefer A - Vayehi beshalach"
                    Result &= " (Shemot 13,17)"
                    Result &= vbCrLf & "Sefer B - Vehikravtem"
                    Result &= " (Bamidbar 28,19)"
                Else
                    Result = "ספר א' - ויהי בשלח"
                    Result &= " (שמות יג,יז)"
                    Result &= vbCrLf & "ספר ב' - והקרבתם"
                    Result &= " (במדבר כח,יט)"
                End If
                '--------------------------------------- 
            Case "ח׳ דפסח בשבת", "ח׳ דפסח"
                ' Wd 7 is Shabbat. On a weekday the last day of Pesach starts at Kol Habechor
                ' (Devarim 15,19), and on Shabbat it starts earlier at Aser Te'aser (Devarim
                ' 14,22). Both get Vehikravtem as the second scroll.
                If Wd <> 7 Then
                    If EngLang Then
                        Result = "Sefer A - Kol Habechor"
                        Result &= " (Devarim 15,19)"
                    Else
                        Result = "ספר א' - כל הבכור"
                        Result &= " (דברים טו,יט)"
                    End If
                Else
                    If EngLang Then
                        Result = "Sefer A - Aser Te'aser"
                        Result &= " (Devarim 14,22)"
                    Else
                        Result = "ספר א' - עשר תעשר"
                        Result &= " (דברים יד,כב)"
                    End If
                End If

                If EngLang Then
                    Result &= vbCrLf & "Sefer B - Vehikravtem"
                    Result &= " (Bamidbar 28,19)"

                Else
                    Result &= vbCrLf & "ספר ב' - והקרבתם"
                    Result &= " (במדבר כח,יט)"
                End If
                '--------------------------------------- 
            Case "א׳ דשבועות"
                If EngLang Then
                    Result = "Sefer A - Bachodesh hashelishi"
                    Result &= " (Shemot 19,1)"
                    Result &= vbCrLf & "Sefer B - Beyom Habikurim"
                    Result &= " (Bamidbar 28,26)"
                Else
                    Result = "ספר א' - בחודש השלישי"
                    Result &= " (שמות יט,א)"
                    Result &= vbCrLf & "ספר ב' - וביום הבכורים"
                    Result &= " (במדבר כח,כו)"
                End If
                '--------------------------------------- 
            Case "ב׳ דשבועות"
                ' The second day of Shavuot uses the same Shabbat test as the last day of Pesach,
                ' but its second scroll is the Shavuot Maftir, Beyom Habikurim.
                If Wd <> 7 Then
                    If EngLang Then
                        Result = "Sefer A - Kol Habechor"
                        Result &= " (Devarim 15,19)"
                    Else
                        Result = "ספר א' - כל הבכור"
                        Result &= " (דברים טו,יט)"
                    End If
                Else
                    If EngLang Then
                        Result = "Sefer A - Aser Te'aser"
                        Result &= " (Devarim 14,22)"
                    Else
                        Result = "ספר א' - עשר תעשר"
                        Result &= " (דברים יד,כב)"
                    End If
                End If

                If EngLang Then
                    Result &= vbCrLf & "Sefer B - Beyom Habikurim"
                    Result &= " (Bamidbar 28,26)"
                Else
                    Result &= vbCrLf & "ספר ב' - וביום הבכורים"
                    Result &= " (במדבר כח,כו)"
                End If
                '--------------------------------------- 
            Case "צום תשעה באב", "צום תשעה באב נדחה", "צום תשעה באב (נדחה)"
                If EngLang Then
                    Result = "Ki tolid banim"
                    Result &= " (Devarim 4,25)"
                Else
                    Result = "כי תוליד בנים"
                    Result &= " (דברים ד,כה)"
                End If
                '--------------------------------------- 
            Case Else
                ' No holiday matched, so the reading depends only on the weekday. Values 2 and 5
                ' read the start of the coming week's parasha, 7 reads the full Shabbat parasha,
                ' and every other value returns an empty string.
                Select Case Wd
                    Case 2, 5
                        Dim Omer As Single
                        Dim HDay, HMonth, HYear As Short
                        Dim Ds As Single
                        Dim Dt As String
                        ' Adding 7 - Wd days reaches the next day whose weekday is 7: from Monday
                        ' (2) that is 5 days ahead, and from Thursday (5) it is 2 days ahead.
                        ' NJDTHD fills HDay, HMonth and HYear for that Shabbat so that Chag can
                        ' classify it.
                        NJDTHD(HebDateToJd(Hdate, Omer) + 7 - Wd, Omer, 0, HDay, HMonth, HYear, Ds)
                        Dt = Chag(HDay, HMonth, HYear, Chool)
                        ' If Chag reports the coming Shabbat as a festival or Chol Hamoed, Hdate
                        ' is moved a full seven days from today, so OnlyOneParasha looks up the
                        ' parasha of the following week. Reassigning the ByVal parameter changes
                        ' only this call's copy, not the caller's variable.
                        If Dt = "חג" Or Dt = "חוה^מ" Then
                            Hdate = JdToHebDate(HebDateToJd(Hdate, Omer) + 7, Omer)
                        End If
                        If EngLang Then
                            ' Festival names that can appear in the lookup result are rewritten to
                            ' the portion name Zot Habracha. The English branch also replaces the
                            ' Hebrew abbreviated forms.
                            Result = OnlyOneParasha(Hdate, Chool, TextLang) & " To Sheni"
                            Result = Result.Replace("שמ״ת בשבת", "Zot Habracha")
                            Result = Result.Replace("Simchat Tora", "Zot Habracha")
                            Result = Result.Replace("שמ״ע בשבת", "Zot Habracha")
                            Result = Result.Replace("Shemini Atzeret", "Zot Habracha")
                        Else
                            Result = OnlyOneParasha(Hdate, Chool, TextLang) & " עד שני"
                            ' Longer patterns are replaced first. Replacing the bare abbreviation
                            ' before its בשבת form would leave a stray בשבת after the new name.
                            Result = Result.Replace("שמ״ת בשבת", "זאת הברכה")
                            Result = Result.Replace("שמחת תורה", "זאת הברכה")
                            Result = Result.Replace("שמ״ת", "זאת הברכה")
                            Result = Result.Replace("שמ״ע בשבת", "זאת הברכה")
                            Result = Result.Replace("שמ״ע", "זאת הברכה")
                        End If
                    ' On Shabbat the parasha name comes from ParashaEng or Parasha. The steps
                    ' below only add scroll labels and extra readings around it.
                    Case 7
                        If EngLang Then
                            Result = ParashaEng(Hdate, Chool)
                        Else
                            Result = Parasha(Hdate, Chool, False)
                        End If

                        ' On Shabbat the 1st or 30th of a month is Rosh Chodesh. The parasha
                        ' therefore becomes Sefer A, and the Rosh Chodesh reading is added as
                        ' Sefer B.
                        If Hdate.Day = 1 Or Hdate.Day = 30 Then
                            If EngLang Then
                                Result = "Sefer A - " & Result

                                Result &= vbCrLf & "Sefer B - Bershe Chodsheichem"
                            Else
                                Result = "ספר א' - " & Result

                                Result &= vbCrLf & "ספר ב' - ובראשי חדשיכם"
                            End If
                        End If

                        ' The special-Shabbat portion goes into the next free scroll: B normally,
                        ' or C when Rosh Chodesh has already taken B. For example, a Shabbat on 1
                        ' Adar whose parasha carries the Shekalim marker ends as parasha, Rosh
                        ' Chodesh and Shekalim in scrolls A, B and C.
                        Dim SeferB As String
                        If EngLang Then
                            ' The English label has no trailing space and the appended names start
                            ' with one. The Hebrew label ends in a space and its names have none,
                            ' so both join as the label followed by the name.
                            SeferB = "Sefer B -"
                            If Result.Contains("Sefer B") Then SeferB = SeferB.Replace("B", "C")
                        Else
                            SeferB = "ספר ב' - "
                            If Result.Contains("ספר ב") Then SeferB = SeferB.Replace("ב", "ג")
                        End If

                        If EngLang Then
                            ' A slash suffix in the English parasha text marks a special Shabbat.
                            ' Each marker is removed from the name and emitted again as its own
                            ' scroll with its reference. Shekalim and Hachodesh first check for an
                            ' existing Sefer A prefix, because they can coincide with the Rosh
                            ' Chodesh prefix added above.
                            If Result.Contains("/Shekalim") Then
                                Result = Result.Replace("/Shekalim", "")
                                If Not Result.StartsWith("Sefer A - ") Then Result = "Sefer A - " & Result
                                Result = Result & vbCrLf & SeferB & " Shekalim" & " (Shemot 30,11)"
                            End If

                            If Result.Contains("/Zachor") Then
                                Result = Result.Replace("/Zachor", "")
                                Result = "Sefer A - " & Result
                                Result = Result & vbCrLf & SeferB & " Zachor" & " (Devarim 25,17)"
                            End If

                            If Result.Contains("/Parah") Then
                                Result = Result.Replace("/Parah", "")
                                Result = "Sefer A - " & Result
                                Result = Result & vbCrLf & SeferB & " Parah" & " (Bamidbar 19,1)"
                            End If

                            If Result.Contains("/Hachodesh") Then
                                Result = Result.Replace("/Hachodesh", "")
                                If Not Result.StartsWith("Sefer A - ") Then Result = "Sefer A - " & Result
                                Result = Result & vbCrLf & SeferB & " Hachodesh" & " (Shemot 12,1)"
                            End If
                        Else
                            ' In Hebrew the special Shabbat name is a separate word in the parasha
                            ' text. The test looks for the word alone, but the removal takes the
                            ' leading space with it, so the parasha name keeps no trailing space
                            ' before the new line.
                            If Result.Contains("שקלים") Then
                                Result = Result.Replace(" שקלים", "")
                                If Not Result.StartsWith("ספר א' - ") Then Result = "ספר א' - " & Result
                                Result = Result & vbCrLf & SeferB & "שקלים" & " (שמות ל,יא)"
                            End If
                            If Result.Contains("זכור") Then
                                Result = Result.Replace(" זכור", "")
                                Result = "ספר א' - " & Result
                                Result = Result & vbCrLf & SeferB & "זכור" & " (דברים כה,יז)"
                            End If
                            If Result.Contains("פרה") Then
                                Result = Result.Replace(" פרה", "")
                                Result = "ספר א' - " & Result
                                Result = Result & vbCrLf & SeferB & "פרה" & " (במדבר יט,א)"
                            End If
                            If Result.Contains("החודש") Then
                                Result = Result.Replace(" החודש", "")
                                If Not Result.StartsWith("ספר א' - ") Then Result = "ספר א' - " & Result
                                Result = Result & vbCrLf & SeferB & "החודש" & " (שמות יב,א)"
                            End If
                        End If

                    ' Other weekdays have no Torah reading here, so the result is an empty string.
                    Case Else
                        Result = ""
                End Select
        End Select
        ' Every multi-scroll result was built with vbCrLf between scrolls. These are flattened
        ' into a single line, joined by " / " in English and " \ " in Hebrew.
        If EngLang Then Result = Result.Replace(vbCrLf, " / ") Else Result = Result.Replace(vbCrLf, " \ ")
        ' The one-line text is passed through GM, and its return value is what the caller
        ' receives.
        Return GM(Result)
    End Function
End Module
