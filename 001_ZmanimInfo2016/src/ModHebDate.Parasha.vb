' Looks up Torah-reading data for a Hebrew date from text tables embedded as resources: the weekly
' portion, its haftara by community custom, special readings, and the names listed for a given
' day. Each table is parsed on first use and then cached in module-level fields, so later calls
' reuse the same DataTable and DataView. HaftaraString is the main entry point: it asks Parasha
' and SpecialHaftaraOrMaftir for row keys, then reads the matching haftara columns. The lookup
' functions return placeholder text instead of data while Password_Is_True is False.
Imports Zmanim_Info_2016.ModFriendVariables
Imports Zmanim_Info_2016.ModFiles

Partial Public Module ModHebDate
    ''' <summary>
    ''' Parsed once from the embedded yartzeit text and shared by every Tzadikim call.
    ''' </summary>
    Private dtYartzeitim As DataTable
    ''' <summary>
    ''' One shared view, so each call overwrites the previous call's RowFilter.
    ''' </summary>
    Private dvYartzeitim As DataView


    ''' <summary>
    ''' Returns the names listed for the date's month and day in the given category, joined with " |
    ''' ", or an empty string when nothing matches.
    ''' </summary>
    Public Function Tzadikim(myHebDate As CSS.Hebrew_Date, Category As String) As String
        '' קטגוריות: צדיק, משפחה, ק"ק, עסק, אחר
        If Not Password_Is_True Then Return ""
        If dtYartzeitim Is Nothing Then
            dtYartzeitim = ConvertSimpleTextToDataTable(My.Resources.res_Fixed_Texts_Dll.יאהרצייטים)
            dvYartzeitim = dtYartzeitim.DefaultView
            ' Sorting by month, day, name, category and category detail puts each day's names in
            ' alphabetical order in the joined result.
            dvYartzeitim.Sort = "חודש , יום , שם , קטגוריה , פירוט קטגוריה"
        End If
        ' The month is matched by its Hebrew name, which takes the year so that leap-year months
        ' resolve correctly. The day is matched by the text form that Gim produces.
        Dim filter As String = "חודש = '" & HebMonthNameHeb(myHebDate.Year, myHebDate.Month, True) & "' " &
                " AND יום = '" & Gim(myHebDate.Day, False) & "'"
        ' LIKE makes Category a pattern, so wildcards can select several categories at once.
        filter &= " AND קטגוריה LIKE '" & Category & "'"
        dvYartzeitim.RowFilter = filter
        Dim res As String = ""
        ' For example, two matching rows named A and B give "A | B", since a separator follows
        ' every name except the last.
        For i As Short = 0 To dvYartzeitim.Count - 1
            res += dvYartzeitim(i)("שם")
            If i < dvYartzeitim.Count - 1 Then res &= " | "
        Next
        Return res
    End Function


    ''' <summary>
    ''' Finds one row of the Parashot_Data1 table and reads the haftara text for the chosen custom.
    ''' TextLanguage 1 selects the Hebrew columns, and any other value selects the English ones.
    ''' Returns an empty string for an unrecognised custom.
    ''' </summary>
    Public Function HaftaraString(ByVal MyHebDate As CSS.Hebrew_Date, ByVal SelMinhag As String, ByVal Chool As Boolean,
                                  ByVal TextLanguage As Byte, Optional AddPsukim As Boolean = False,
                                  Optional selMookafin As Boolean = False, Optional DailyHaftara As Boolean = False) As String
        If Not Password_Is_True Then Return "Haft"
        Dim Hstr As String = ""
        Dim row As Short
        Dim sParasha As String
        Try
            ' The table is sorted by its Parasha column so that Find can look up rows by reading
            ' name.
            If dtParashot_Data1 Is Nothing Then
                dtParashot_Data1 = ConvertSimpleTextToDataTable(My.Resources.res_Fixed_Texts_Dll.Parashot_Data1)
                dvParashot_Data1 = dtParashot_Data1.DefaultView
                dvParashot_Data1.Sort = "Parasha"
            End If

            HebDateToDay(MyHebDate, 0.0F)
            sParasha = Parasha(MyHebDate, Chool, False)
            Dim SpecialParasha As String = SpecialHaftaraOrMaftir(MyHebDate, Chool, "הפטרה", selMookafin)
            ' Collapsing double spaces makes the special-reading name match the key stored in the
            ' table.
            SpecialParasha = SpecialParasha.Replace("  ", " ")
            ' A special haftara takes precedence. If its name is not a key in the table, the
            ' weekly portion's row is used instead.
            If SpecialParasha <> "" Then
                row = dvParashot_Data1.Find(SpecialParasha)
                If row = -1 Then row = dvParashot_Data1.Find(sParasha)
            Else
                row = dvParashot_Data1.Find(sParasha)
            End If
            ' When DailyHaftara is set, a holiday name overrides both earlier choices. "אין" means
            ' there is no holiday, and the earlier row is kept.
            If DailyHaftara Then
                Dim dailyHaftaraName As String = HagNameByDate(MyHebDate, Chool)
                If dailyHaftaraName <> "אין" Then
                    row = dvParashot_Data1.Find(dailyHaftaraName)
                End If
            End If

        Catch ex As Exception
            Throw New Exception("Function HaftaraString 1" & vbNewLine & ex.Message)
        End Try
        Try
            Select Case SelMinhag '' Minhag
                Case "אשכנזים", "Askenazim", "Ashknaz" '' אשכנזים
                    Select Case TextLanguage
                        Case 1
                            Hstr = Trim(dvParashot_Data1(row)("Haftara Ashknaz").ToString)
                        Case Else
                            Hstr = Trim(dvParashot_Data1(row)("Haftara Ashknaz Eng").ToString)
                    End Select
                Case "ספרדים", "תימנים", "Sefaradim", "Temanim", "Jerbaim", "ג'רבאים"
                    ' A "=" in the Sepharad column means this custom reads the same haftara as
                    ' Ashkenaz, so the Ashkenaz column is used.
                    If Trim(dvParashot_Data1(row)("Haftara Sepharad").ToString) = "=" Then
                        Select Case TextLanguage
                            Case 1
                                Hstr = Trim(dvParashot_Data1(row)("Haftara Ashknaz").ToString)
                            Case Else
                                Hstr = Trim(dvParashot_Data1(row)("Haftara Ashknaz Eng").ToString)
                        End Select
                    Else
                        Select Case TextLanguage
                            Case 1
                                Hstr = Trim(dvParashot_Data1(row)("Haftara Sepharad").ToString)
                            Case Else
                                Hstr = Trim(dvParashot_Data1(row)("Haftara Sepharad Eng").ToString)
                        End Select
                    End If
                    ' Only the Jerba customs reach the Else branch. It replaces the opening words
                    ' for four portions with fixed texts, whatever the table row says.
                    If SelMinhag <> "ג'רבאים" And SelMinhag <> "Jerbaim" Then
                    Else
                        Select Case sParasha
                            Case "שמות"
                                Hstr = "בן אדם הודע את ירושלים"
                            Case "בא"
                                Hstr = "משא מצרים"
                            Case "קדושים"
                                Hstr = "בן אדם דבר את זקני ישראל"
                            Case "דברים", "דברים חזון"
                                Hstr = "משא גיא חזיון"
                        End Select
                    End If
                Case "חבדים", "Chabadim"
                    ' Chabad reads only the Hebrew columns, whatever TextLanguage is. Its "="
                    ' marker falls back to Ashkenaz in the same way as the Sepharad column.
                    If Trim(dvParashot_Data1(row)("Haftara Chabad").ToString) = "=" Then
                        Hstr = Trim(dvParashot_Data1(row)("Haftara Ashknaz").ToString)
                    Else
                        Hstr = Trim(dvParashot_Data1(row)("Haftara Chabad").ToString)
                    End If
                Case Else
                    Hstr = ""
            End Select
            ' The verse reference is appended only to Hebrew output that is not empty. The same
            ' "=" rule decides whether the Sepharad customs take the Ashkenaz verse.
            If Hstr <> "" And AddPsukim = True And TextLanguage = 1 Then
                Select Case SelMinhag '' Minhag
                    Case "אשכנזים", "Askenazim", "Ashknaz" '' אשכנזים
                        Hstr = Hstr & " " & Trim(dvParashot_Data1(row)("Pasuq Ashknaz").ToString)
                    Case "ספרדים", "תימנים", "Sefaradim", "Temanim", "Jerbaim", "ג'רבאים"
                        If Trim(dvParashot_Data1(row)("Haftara Sepharad").ToString) = "=" Then
                            Hstr = Hstr & " " & Trim(dvParashot_Data1(row)("Pasuq Ashknaz").ToString)
                        Else
                            Hstr = Hstr & " " & Trim(dvParashot_Data1(row)("Pasuq Sepharad").ToString)
                        End If
                    Case "חבדים", "Chabadim" '' Do Not add Chabad to help remember Nusach
                End Select
            End If
            Return Hstr
        Catch ex As Exception
            Throw New Exception("Function HaftaraString 2" & vbNewLine & ex.Message)
        End Try
    End Function

#Region "Haftara Parasha Special"
    ''' <summary>
    ''' Holds one row per week of the year and one column per year type, plus separate columns for
    ''' the Diaspora and special readings. Both functions below fill it lazily.
    ''' </summary>
    Private dtParashot_14_Kinds As DataTable
    ''' <summary>
    ''' Uses the week number minus one as the row index and a column named after the year type. On
    ''' any exception it returns "Parasha_Err" rather than throwing.
    ''' </summary>
    Public Function Parasha(ByVal MyHebDate As CSS.Hebrew_Date, ByVal Chool As Boolean, Optional ByVal Temani As Boolean = False) As String
        Dim is_Leep As Boolean = True
        If Not Password_Is_True Then Return "P-P"
        Try
            If dtParashot_14_Kinds Is Nothing Then
                dtParashot_14_Kinds = ConvertSimpleTextToDataTable(My.Resources.res_Fixed_Texts_Dll.Parashot_14_Kinds2)
            End If

            Dim ParashotIndex As Short = WeekNumberHeb(MyHebDate) - 1
            Dim YearSiman As String = YearSimanString(MyHebDate.Year)
            ' The column name adds "פשוטה" for a common year or "מעוברת" for a leap year to the
            ' year's siman string.
            Dim IL As Boolean = IsLeap(MyHebDate.Year)
            If IL = False Then
                YearSiman &= " פשוטה"
            ElseIf IL = is_Leep Then
                YearSiman &= " מעוברת"
            End If
            Parasha = dtParashot_14_Kinds.Rows(ParashotIndex)(YearSiman)
            ' In common years, and in leap years whose siman is זשה, זחג or בחה, the Temani option
            ' shifts the summer portions. For example, "בלק" becomes "פינחס" and "חוקת" becomes
            ' "חוקת בלק".
            If Temani Then
                Dim sTemani As Boolean = False
                Dim iXIsLeap As Boolean = IsLeap(MyHebDate.Year)
                If iXIsLeap = False Then
                    sTemani = True
                ElseIf iXIsLeap = is_Leep Then
                    Dim XYearSiman As String = YearSimanString(MyHebDate.Year)
                    Select Case XYearSiman
                        Case "זשה", "זחג", "בחה"
                            sTemani = True
                    End Select
                End If

                If sTemani Then
                    Select Case Parasha
                        Case "חוקת"
                            Parasha = "חוקת בלק"
                        Case "בלק"
                            Parasha = "פינחס"
                        Case "פינחס"
                            Parasha = "מטות"
                        Case "מטות מסעי"
                            Parasha = "מסעי"
                    End Select
                End If
            End If
            ' The Diaspora column overrides only when its cell is not blank. Blank cells mean that
            ' week matches the main column.
            If Chool Then
                Dim ChooalParasha As String = dtParashot_14_Kinds.Rows(ParashotIndex).Item(YearSiman & " חו״ל").ToString
                If ChooalParasha.Trim <> "" Then Parasha = ChooalParasha
            End If
        Catch ex As Exception
            Dim z As Exception = ex
            z = z
            Parasha = "Parasha_Err"
        End Try
        ' The value is trimmed so that callers such as HaftaraString can use it directly as a Find
        ' key.
        Parasha = Parasha.Trim()
    End Function

    ''' <summary>
    ''' Reads the week's cell from the column named "&lt;year type&gt; &lt;HaftaraOrMaftir&gt;",
    ''' such as "... פשוטה הפטרה". A blank cell gives an empty string, which callers treat as no
    ''' special reading.
    ''' </summary>
    Public Function SpecialHaftaraOrMaftir(MyHebDate As CSS.Hebrew_Date, Chool As Boolean, HaftaraOrMaftir As String, selMookafin As Boolean) As String
        Dim yes_Leep As Boolean = True
        Dim dt As DataTable
        If dtParashot_14_Kinds Is Nothing Then
            dtParashot_14_Kinds = ConvertSimpleTextToDataTable(My.Resources.res_Fixed_Texts_Dll.Parashot_14_Kinds2)
        End If
        dt = dtParashot_14_Kinds

        ' Rows are zero-based while WeekNumberHeb counts from one. Parasha uses the same index.
        Dim ParashotIndex As Short = WeekNumberHeb(MyHebDate) - 1
        Dim YearSiman As String = YearSimanString(MyHebDate.Year)

        Dim IL As Boolean = IsLeap(MyHebDate.Year)
        If IL = False Then
            YearSiman &= " פשוטה"
        ElseIf IL = yes_Leep Then
            YearSiman &= " מעוברת"
        End If

        Dim ChooalParasha As String = dt.Rows(ParashotIndex).Item(YearSiman & " " & HaftaraOrMaftir).ToString
        Return ChooalParasha.Trim()
    End Function
#End Region
End Module
