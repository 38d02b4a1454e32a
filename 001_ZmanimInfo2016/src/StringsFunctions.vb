' Provides shared text helpers: rich text to HTML, date and time strings parsed and formatted in
' several shapes, Hebrew letter numerals built and read back, character-to-hex encodings, and
' splitting a line of words into three parts. The functions keep no state between calls and do not
' depend on each other's order. They reuse each other in a few places: IsTimeAmPm calls IsTime,
' StringToTimeSpan calls HasFraction, and ArcGim and ArcGimNoElef call LetterValue. Gim and
' Gim_0_to_99 index the HebLetters string, and Gim100_to_900 uses the Meot tables. HexToUnicode
' maps back the code points that AnsiToUnicode assigns to quotes and apostrophes.
Imports System.Text.RegularExpressions
Imports System.Data
Imports System.Windows.Forms
Imports System.Net.Mail
Public Module StringsFunctions

    Public Const ucMediaPlaylist_SepLetter As String = "|||"
    ''' <summary>
    ''' The 22 letters in value order. Gim reads them 1-based with Mid, so positions 1-9, 10-18 and
    ''' 19-22 hold units, tens and hundreds. Gim_0_to_99 indexes them 0-based, so units are at B-1
    ''' and tens at A+8; for A=2, index 10 is the letter worth 20.
    ''' </summary>
    Private Const HebLetters As String = "אבגדהוזחטיכלמנסעפצקרשת"
    Public Const TitleSign As String = "!!Title!!"
    Public Const TabTag As String = "<TAB>"

    Public sLanguage() As String = {"English", "Hebrew", "Russian", "French", "Spanish", "Yiddish", "Persian"}

    Structure YrzMail
        Public sSubject As String
        Public sFrom As String
        Public sBody As String
        Public sTo As String
    End Structure

    ''' <summary>
    ''' Indexed by the hundreds digit, with entry 0 empty. Values 500-900 are built from the 400
    ''' letter plus the remainder, so 700 becomes 400+300.
    ''' </summary>
    Private Meot() As String = {"", "ק", "ר", "ש", "ת", "תק", "תר", "תש", "תת", "תתק"}
    ''' <summary>
    ''' Same as Meot, but the gershayim mark sits before the last letter of each two-letter entry.
    ''' </summary>
    Private MeotGeresh() As String = {"", "ק", "ר", "ש", "ת", "ת״ק", "ת״ר", "ת״ש", "ת״ת", "תת״ק"}
    ''' <summary>
    ''' A public shared field, not a constant, so any caller can reassign it. Code that compares
    ''' against it sees whatever value is current.
    ''' </summary>
    Public NoTimeSpanZman As New TimeSpan(99, 9, 9, 9)

    ''' <summary>
    ''' Selects the text of a hidden RichTextBox one character at a time. It compares the
    ''' character's font with the tracked bold, italic, underline, name and size, and emits an
    ''' opening or closing tag or a new span only when one of them changes.
    ''' </summary>
    Public Function Rtf_to_Html(ByVal RichText As String) As String

        ' Creating the RichTextBox needs the Windows Forms library, and each call creates a new
        ' control.
        Dim rtf As New RichTextBox With {.Rtf = RichText}
        Dim bold, italic, underline As Boolean
        Dim fontname As String
        Dim fontsize As Integer
        Dim html As String
        bold = False
        italic = False
        underline = False
        fontname = "Arial"
        fontsize = 12
        html = String.Format("{0}<html>{0}<head><title></title></head>{0}<body>{0}" + _
                                "<div style=""text-align: left;""><span style=""font-family: Arial; font-size: 12pt;"">", vbNewLine)
        Dim P As Integer = 0
        ' Length is read again on every pass because the replace at the end of the loop makes the
        ' text longer. For "a&b", the "&" becomes five characters and P moves by 4+1, so the next
        ' pass lands on "b".
        Do While P < rtf.Text.Length
            rtf.Select(P, 1)

            '' BOLD
            If rtf.SelectionFont.Bold AndAlso bold = False Then
                html &= "<b>"
                bold = True
            ElseIf rtf.SelectionFont.Bold = False AndAlso bold = True Then
                html &= "</b>"
                bold = False
            End If

            ' '' ITALIC
            If rtf.SelectionFont.Italic AndAlso italic = False Then
                html &= "<i>"
                italic = True
            ElseIf rtf.SelectionFont.Italic = False AndAlso italic = True Then
                html &= "</i>"
                italic = False
            End If

            '' UNDERLINE
            If rtf.SelectionFont.Underline AndAlso underline = False Then
                html &= "<u>"
                underline = True
            ElseIf rtf.SelectionFont.Underline = False AndAlso underline = True Then
                html &= "</u>"
                underline = False
            End If

            '' FONT
            If Not fontname = rtf.SelectionFont.FontFamily.Name Then
                ' A change of font name closes the current span and opens a new one, keeping the
                ' size tracked so far.
                html &= String.Format("</span><span style=""font-family: {0}; font-size: {1}pt;"">", rtf.SelectionFont.FontFamily.Name, fontsize)
                fontname = rtf.SelectionFont.FontFamily.Name
            End If

            '' SIZE
            If Not fontsize = rtf.SelectionFont.SizeInPoints Then
                ' A change of size likewise closes the span and reopens it with the tracked font
                ' name.
                html &= String.Format("</span><span style=""font-family: {0}; font-size: {1}pt;"">", fontname, rtf.SelectionFont.SizeInPoints)
                fontsize = rtf.SelectionFont.SizeInPoints
            End If

            Dim toWrite As String = rtf.SelectedText
            Select Case toWrite
                Case vbCr, vbLf
                    toWrite = "<br />"
                    ' Replacing the one selected character with a multi-character entity lengthens
                    ' the box text, so P skips past the inserted characters. Without this the "&"
                    ' of "&amp;" or "&nbsp;" would be escaped again on the next pass.
                    P += ("<br />").Length - 1
                Case "&"
                    toWrite = "&amp;"
                    P += ("&amp;").Length - 1
                Case "<"
                    toWrite = "&lt;"
                    P += ("&lt;").Length - 1
                Case ">"
                    toWrite = "&gt;"
                    P += ("&gt;").Length - 1
                Case " "
                    toWrite = "&nbsp;"
                    P += ("&nbsp;").Length - 1
            End Select
            ' Writing the escaped text back into the box keeps the box's text aligned with the P
            ' arithmetic above.
            rtf.SelectedText = toWrite
            html &= toWrite
            P += 1
        Loop
        ' The doctype is prepended only after the loop. The body starts with a newline from the
        ' format string above.
        Return "<!DOCTYPE HTML PUBLIC "" -// W3C // DTD HTML 4.0 Transitional//EN"" > " + html & String.Format("</span></div>{0}</body>{0}</html>", vbNewLine)
    End Function

    ''' <summary>
    ''' Reverses UTF-16 code units, so "abc" gives "cba".
    ''' </summary>
    Public Function ReverseString(ByVal value As String) As String
        Dim arr() As Char = value.ToCharArray
        System.Array.Reverse(arr)
        Return New String(arr)
    End Function

    Function TimeToString(ByVal DateTime As DateTime) As String
        ' Parts are not zero-padded, so 09:05:03 gives "9:5:3".
        TimeToString = DateTime.Hour.ToString + ":" + DateTime.Minute.ToString + ":" + DateTime.Second.ToString
    End Function

    Public Function DateTime_To_String(ByVal DateTime As DateTime) As String
        ' Like TimeToString, nothing is padded: 5 March 2016 09:05:03 gives "5/3/2016 9:5:3".
        DateTime_To_String = DateTime.Day.ToString + "/" + DateTime.Month.ToString + "/" + DateTime.Year.ToString + " " + DateTime.Hour.ToString + ":" + DateTime.Minute.ToString + ":" + DateTime.Second.ToString
    End Function

    ''' <summary>
    ''' Reverses DateTime_To_String. "5/3/2016 9:5:3" is split on the space, then on "/" as
    ''' day/month/year and on ":" as hour/minute/second.
    ''' </summary>
    Public Function String_To_DateTime(ByVal Str As String) As DateTime
        Dim DateTime() As String = Split(Str, " ")
        Try
            Dim DateOnly() As String = Split(DateTime(0), "/")
            Dim TimeOnly() As String = Split(DateTime(1), ":")
            String_To_DateTime = New DateTime(Val(DateOnly(2)), Val(DateOnly(1)), Val(DateOnly(0)), Val(TimeOnly(0)), Val(TimeOnly(1)), Val(TimeOnly(2)))
        Catch ex As Exception
            ' A missing part or an out-of-range value lands here and yields midnight, 1 January
            ' 2000.
            String_To_DateTime = New DateTime(2000, 1, 1, 0, 0, 0)
        End Try
    End Function

    ''' <summary>
    ''' Only the time of day matters; the result always carries the date 1 January 2000.
    ''' </summary>
    Public Function StringToTime(ByVal Str As String) As DateTime
        Dim TimeOnly() As String = Split(Str, ":")
        ' Text with no colon yields midnight. Anything else is read as hour, minute and second.
        If TimeOnly.Length = 1 Then StringToTime = New DateTime(2000, 1, 1, 0, 0, 0) : Exit Function
        StringToTime = New DateTime(2000, 1, 1, Val(TimeOnly(0)), Val(TimeOnly(1)), Val(TimeOnly(2)))
    End Function

    ''' <summary>
    ''' Requires at least two colon-separated parts, each accepted by IsNumeric. Ranges are not
    ''' checked, so "99:99" passes.
    ''' </summary>
    Public Function IsTime(ByVal Str As String) As Boolean
        Dim TimeOnly() As String = Split(Str, ":")
        If TimeOnly.Length < 2 Then IsTime = False : Exit Function
        For I As Short = 0 To TimeOnly.Length - 1
            If Not IsNumeric(TimeOnly(I)) Then
                IsTime = False
                Exit Function
            End If
        Next I
        IsTime = True
    End Function

    Public Function IsTimeAmPm(ByVal Str As String) As Boolean
        ' Splits on single spaces. "9:30  pm" with two spaces gives three tokens and so returns
        ' False.
        Dim t() As String = Split(Str, " ")
        Select Case t.Length
            Case 1
                IsTimeAmPm = IsTime(Str)
            Case 2
                t(1) = t(1).ToLower
                ' The suffix is compared after lowercasing, so "PM" and "pm" both pass.
                IsTimeAmPm = (IsTime(t(0)) And _
                    (t(1) = "am" Or t(1) = "pm"))
            Case Else
                IsTimeAmPm = False
                Exit Function
        End Select
    End Function

    Public Function HasFraction(ByVal str As String) As Boolean
        ' True when any of the three fraction characters appears anywhere in the text, not only at
        ' the end.
        HasFraction = str.Contains("½") Or _
            str.Contains("¼") Or _
            str.Contains("¾")
    End Function

    ''' <summary>
    ''' Applies the same test as IsTime to every column of the row and returns on the first match.
    ''' Empty cells, including ones whose ToString is empty, are skipped.
    ''' </summary>
    Public Function HasTimeInDataRow(ByVal selRow As DataRow) As Boolean
        Dim T As String
        For I As Integer = 0 To selRow.Table.Columns.Count - 1
            T = selRow(I).ToString
            If T <> "" Then
                Dim t2() As String = Split(T, ":")
                If t2.Length > 1 Then
                    Dim A As Boolean = True
                    For X As Short = 0 To t2.Length - 1
                        A = A And IsNumeric(t2(X))
                    Next X
                    If A Then Return True
                End If
            End If
        Next I
        Return False
    End Function

    Public Function EnglishLettersToNumeric(ByVal EnglishLetters As String) As String
        Dim L As Short
        Dim A As Short
        Dim S As String = ""
        For L = 1 To Len(EnglishLetters)
            A = Asc(Mid(EnglishLetters, L, 1))
            ' Each character's code is formatted with a leading space and two digits, so "AB"
            ' gives " 65 66". Trim removes the first space, leaving "65 66". Codes of 100 and up
            ' print three digits.
            S = S & Format(A, " 00")
        Next L
        Return S.Trim
    End Function

    ''' <summary>
    ''' The year is two digits plus 2000. In "dmy" order "05-03-16" gives 5 March 2016; in "ymd"
    ''' order "16-03-05" gives the same date.
    ''' </summary>
    Public Function ConvertStrToDate(ByVal str As String, Optional ByVal Order As String = "dmy") As Date
        Try
            Dim dmy() As String = str.Split("-")
            ' Fewer than three dash parts, or a part that CInt rejects, gives the same fallback
            ' date as the Catch.
            If dmy.Length < 3 Then Return New DateTime(1999, 9, 9)
            Select Case Order
                Case "ymd"
                    Return New DateTime(2000 + CInt(dmy(0)), CInt(dmy(1)), CInt(dmy(2)))
                Case Else
                    Return New DateTime(2000 + CInt(dmy(2)), CInt(dmy(1)), CInt(dmy(0)))
            End Select
        Catch ex As Exception
            Return New DateTime(1999, 9, 9)
        End Try
    End Function

    Public Function ConvertDateToStr(ByVal selDate As Date, Optional ByVal Order As String = "dmy") As String
        Select Case Order
            Case "ymd"
                ' In "ymd" order every part is padded, so 5 March 2016 gives "16-03-05".
                Return Format(selDate.Year - 2000, "00") & "-" & Format(selDate.Month, "00") & "-" & Format(selDate.Day, "00")
            Case Else
                ' In "dmy" order the year is not padded: 2005 gives "05-03-5". ConvertStrToDate
                ' still reads this back, because CInt("5") is 5.
                Return Format(selDate.Day, "00") & "-" & Format(selDate.Month, "00") & "-" & (selDate.Year - 2000).ToString
        End Select
    End Function

    Public Function DmyToYmd(ByVal str As String) As String
        Dim dmy() As String
        Try
            dmy = str.Split("-")
            ' Val turns a non-numeric part into 0, which prints as "00". Only a missing part
            ' throws and returns the fallback, so "05-03-16" becomes "16-03-05".
            Return Format(Val(dmy(2)), "00") & "-" & Format(Val(dmy(1)), "00") & "-" & Format(Val(dmy(0)), "00")
        Catch ex As Exception
            Return "99-09-09"
        End Try
    End Function

    ''' <summary>
    ''' Convert 24:45 , 24:¾ to TimeSpan
    ''' </summary>
    Public Function StringToTimeSpan(ByVal Str As String) As TimeSpan
        Dim T() As String = Split(Str, ":")
        Dim N As Boolean = True
        Select Case T.Length
            Case 2
                ' A fraction is honoured only in the minute part of an h:m string. It adds 15, 30
                ' or 45 seconds.
                Select Case HasFraction(T(1))
                    Case True
                        Select Case N
                            Case Is = True
                                ' The fraction must be the last character. "24:3½" gives minutes 3
                                ' and seconds 30, and TimeSpan carries 24 hours into 1 day. "24:¾"
                                ' gives minutes Val("") = 0.
                                Dim St As String = Right(T(1), 1)
                                Dim [When] As Short = Val(T(1).Replace(St, ""))
                                ' If the last character is not one of the three fractions, nothing
                                ' is assigned and the default zero TimeSpan is returned.
                                Select Case St
                                    Case "¼"
                                        StringToTimeSpan = New TimeSpan(Val(T(0)), [When], 15)
                                    Case "½"
                                        StringToTimeSpan = New TimeSpan(Val(T(0)), [When], 30)
                                    Case "¾"
                                        StringToTimeSpan = New TimeSpan(Val(T(0)), [When], 45)
                                End Select
                        End Select
                    Case Else
                        StringToTimeSpan = New TimeSpan(Val(T(0)), Val(T(1)), 0)
                End Select
            Case 3
                ' An h:m:s string maps directly. Any other part count gives zero.
                StringToTimeSpan = New TimeSpan(Val(T(0)), Val(T(1)), Val(T(2)))
            Case Else
                StringToTimeSpan = New TimeSpan(0)
        End Select
    End Function

    Public Function TimeSpanToString(ByVal TS As TimeSpan) As String
        ' The ticks become a DateTime, so whole days are dropped: 1.02:03:04 gives "02:03:04".
        TimeSpanToString = Format(New DateTime(TS.Ticks), "HH:mm:ss")
    End Function

    Public Function ParsiNumbers(ByVal I As Short) As String
        Dim S As String
        Dim L As Short
        Dim C As String
        Dim K As Short
        Dim PN As String = "٠١٢٣٤٥٦٧٨٩"
        ' Str puts a leading space before non-negative numbers, which Trim removes. Each remaining
        ' digit picks its Arabic-Indic counterpart from PN by position, so 12 gives "١٢". A minus
        ' sign passes through Val as 0 and prints as the zero digit.
        S = Trim(Str(I))
        L = Len(S)
        C = ""
        ParsiNumbers = ""
        For K = 1 To L
            C = Mid(S, K, 1)
            ParsiNumbers = ParsiNumbers & Mid(PN, Val(C) + 1, 1)
        Next K
    End Function

    ''' <summary>
    ''' Removes at most one trailing CR+LF pair; a lone LF is kept. The result is typed Object, and
    ''' Nothing compares equal to "" and is returned unchanged.
    ''' </summary>
    Public Function DeleteLastEnter(ByVal Str As String)
        Try
            If Str = "" Then Return Str
            With Str
                If .EndsWith(vbCrLf, StringComparison.Ordinal) Then
                    Return .Substring(0, .Length - 2)
                Else
                    Return .ToString
                End If
            End With
        Catch ex As Exception
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Returns the text after the last backslash, so "C:\a\b.txt" gives "b.txt". A name with no
    ''' backslash is returned whole.
    ''' </summary>
    Public Function LastDirectory(ByVal FileName As String) As String
        Dim I As Short
        Dim III As String
        Dim K As Short
        I = 1
        K = 1
        Do
            I = InStr(K, FileName, "\")
            If I = 0 Then Exit Do
            K = I + 1
        Loop
        III = Mid(FileName, K)
        Return III
    End Function

    ''' <summary>
    ''' Function to Enecrypt The each 4 bytes in H ( each Unicode letter ) by using data from KEY() and get a new Unicode
    ''' </summary>
    Public Function HexToUnicodeEnecryption(ByVal H As String, Key() As Integer) As String
        '' Function to Enecrypt The each 4 bytes in H ( each Unicode letter ) 
        '' by using data from KEY() and get a new Unicode
        Dim X As Integer
        ' The counter is incremented before use, so keys are taken in the order 1, 2, …, last, 0,
        ' 1, …. UnicodeToHexEnecryption uses the same order, so the two reverse each other only
        ' with the same Key array.
        Dim KeyCount As Integer = 0

        HexToUnicodeEnecryption = ""

        ' Reads fixed 4-character groups. Trailing characters that do not fill a group are
        ' ignored.
        For Y = 0 To H.Length - 4 Step 4
            KeyCount = KeyCount + 1
            If KeyCount > Key.Length - 1 Then KeyCount = 0
            X = Val("&H" + Mid(H, Y + 1, 4)) - Key(KeyCount)
            HexToUnicodeEnecryption = HexToUnicodeEnecryption + ChrW(X)
        Next

    End Function
    Public Function UnicodeToHexEnecryption(ByVal t As String, Key() As Integer) As String
        '' Function to Enecrypt each Unicode letter in t 
        '' by using data from KEY() and get 4 hex chars for it

        Dim X As Short
        Dim H As String
        Dim K As Short = 0
        Dim Buffer As String
        Dim BufferLen As Short = 0
        Const MaxBuffer As Integer = 500

        UnicodeToHexEnecryption = ""
        Buffer = ""
        For X = 1 To Len(t)
            K = K + 1
            ' Same key order as the decoder: Key(1) first, and Key(0) only after the wrap.
            If K > Key.Length - 1 Then K = 0
            H = Hex(AscW(Mid(t, X, 1)) + Key(K))
            ' Pads with spaces, not zeros, to exactly four columns so the decoder can step by 4.
            H = Space(4 - Len(H)) + H
            Buffer = Buffer + H
            BufferLen = BufferLen + 1
            ' Every 501 characters the buffer is appended to the result and cleared. The output is
            ' the same as appending each group directly.
            If BufferLen > MaxBuffer Then
                UnicodeToHexEnecryption = UnicodeToHexEnecryption & Buffer
                Buffer = ""
                BufferLen = 0
            End If
        Next
        UnicodeToHexEnecryption = UnicodeToHexEnecryption & Buffer
    End Function

    ''' <summary>
    ''' Convert 8:45pm,12, or 14:54 to TimeSpan
    ''' </summary>
    Public Function TimeStrToTimeSpan(ByVal TimeStr As String) As TimeSpan
        TimeStr = TimeStr.ToLower
        Dim Extra As Short = 0 ' 12 in Pm
        Dim Am As Boolean = False
        ' "am" is removed before the bare "a" test, and "pm" before "p". Any stray "a" or "p" in
        ' the text also sets the flag.
        If TimeStr.Contains("am") Then TimeStr = TimeStr.Replace("am", "") : Am = True
        If TimeStr.Contains("a") Then TimeStr = TimeStr.Replace("a", "") : Am = True
        If TimeStr.Contains("pm") Then TimeStr = TimeStr.Replace("pm", "") : Extra = 12
        If TimeStr.Contains("p") Then TimeStr = TimeStr.Replace("p", "") : Extra = 12
        Dim Arr() As String = TimeStr.Split(":")
        ' 12 with either suffix drops the 12-hour offset. "12am" becomes 0 - 12 + 12 = 0 hours,
        ' "12pm" becomes 12, and "8:45pm" becomes 20:45. Without a suffix, "14:54" stays 14:54.
        If Val(Arr(0)) = 12 AndAlso (Extra = 12 OrElse Am) Then Extra -= 12
        Select Case Arr.Length
            Case 1
                Return New TimeSpan(Extra + Val(Arr(0)), 0, 0)
            Case 2
                Return New TimeSpan(Extra + Val(Arr(0)), Val(Arr(1)), 0)
            Case 3
                Return New TimeSpan(Extra + Val(Arr(0)), Val(Arr(1)), Val(Arr(2)))
            Case Else
                Return New TimeSpan(0)
        End Select
    End Function

    ''' <summary>
    ''' Reads 4-character hex groups, the format UnicodeToHex and AnsiToUnicode's output produce.
    ''' </summary>
    Public Function HexToUnicode(ByVal H As String) As String

        '' Function to Convert H (4 chars for each unicode cahr) to real Unicode
        Dim x As Short
        Dim Y As Short
        HexToUnicode = ""

        For Y = 0 To Len(H) - 4 Step 4
            x = Val("&H" + Mid(H, Y + 1, 4))
            ' Code points 1524 and 1523, which AnsiToUnicode assigns to quote marks and the
            ' apostrophe, are turned back into " and '. A 94 also becomes ".
            If x = 1524 Then x = 34
            If x = 1523 Then x = 39
            If x = 94 Then x = 34
            HexToUnicode = HexToUnicode + ChrW(x)
        Next
    End Function

    Public Function UnicodeToHex(ByVal t As String) As String
        Dim X As Short
        Dim H As String
        UnicodeToHex = ""
        For X = 1 To Len(t)
            ' Each character becomes its hex code, left-padded with spaces to 4 columns, so "A"
            ' gives "  41".
            H = Hex(AscW(Mid(t, X, 1)))
            H = Space(4 - Len(H)) + H
            UnicodeToHex = UnicodeToHex + H
        Next
    End Function

    Public Function IsValidEmail(ByVal strIn As String) As Boolean
        ' The local part is either quoted or dot-separated atoms that do not end in a dot. The
        ' domain is either a bracketed dotted-quad or labels ending in a 2-6 letter top-level
        ' part.
        Return Regex.IsMatch(strIn, _
               "^(?("")("".+?""@)|(([0-9a-zA-Z]((\.(?!\.))|[-!#\$%&'\*\+/=\?\^`\{\}\|~\w])*)(?<=[0-9a-zA-Z])@))" & _
               "(?(\[)(\[(\d{1,3}\.){3}\d{1,3}\])|(([0-9a-zA-Z][-\w]*[0-9a-zA-Z]\.)+[a-zA-Z]{2,6}))$")
    End Function

    ''' <summary>
    ''' Splits words into pairs: a gets words 1-2, b gets words 3-4, and c gets the rest. "w1 w2 w3
    ''' w4 w5 w6" gives a="w1 w2", b="w3 w4", c="w5 w6".
    ''' </summary>
    Public Sub LongTo3Advance(ByVal LongString As String, ByRef c As String, ByRef b As String, ByRef a As String)
        Dim S1 As String = ""
        Dim S2 As String = ""
        Dim S3 As String = ""
        Dim str As String = ""
        Dim strb As String = ""
        Dim stra As String = ""
        Call LongTo3(LongString, str, strb, stra)
        If InStr(str, " ") > 0 Then
            ' The second split of the remainder writes its first word to S3, its second to S2 and
            ' the rest to S1, because LongTo3 fills its last parameter first.
            Call LongTo3(str, S1, S2, S3)
        Else
            S1 = ""
            S2 = ""
            S3 = ""
        End If
        ' S3 is empty only when the remainder had no space. With three words, a, b and c get one
        ' word each; with one word, b and c stay empty.
        If S3 = "" Then a = stra : b = strb : c = str : Exit Sub
        If S2 = "" Then a = stra + " " + strb : b = str : c = S3 : Exit Sub ' Forgot to add strb
        ' With four words, S1 stays empty: b="w3" and c="w4".
        If S1 = "" Then a = stra + " " + strb : b = S3 : c = S2 : Exit Sub  ' Forgot to add strb
        a = stra + " " + strb
        b = S3 + " " + S2
        c = S1
    End Sub

    ''' <summary>
    ''' a gets the first word, b the second and c the rest. Outputs for missing words are not
    ''' assigned, so they keep the caller's values. "x  y z w" gives a="x", b="y", c="z w".
    ''' </summary>
    Public Sub LongTo3(ByRef LongString As String, ByRef c As String, ByRef b As String, ByRef a As String)
        ' LongString - is changed to be Trim
        Dim j As Short
        Dim Ips As Short, Ipe As Short

        '' ''''''''' Warning , if changed to Global, had to be read for each recursion
        LongString = Trim(LongString)
        ' Eleven passes of double-space replacement each shorten every run of spaces, collapsing
        ' any realistic run to one space.
        For j = 0 To 10
            LongString = Replace(LongString, "  ", " ")
        Next j
        If LongString <> "" Then
            Ips = InStr(1, LongString, " ")
            If Ips = 0 Then a = LongString : Exit Sub
            a = Mid(LongString, 1, Ips - 1)
            Ipe = Ips
            Ipe = InStr(Ipe + 1, LongString, " ")
            If Ipe = 0 Then b = Mid(LongString, Ips + 1, Len(LongString) - Ips) : Exit Sub
            b = Mid(LongString, Ips + 1, Ipe - Ips - 1)
            c = Mid(LongString, Ipe + 1, Len(LongString) - Ipe)
        End If
    End Sub

    Public Function ArcGim(ByVal GimStr As String) As Short
        If GimStr.Substring(0, 1) <> "׳" And 0 Then
            If ShowMsgBox Then MsgBox("ArcGim לא חושב")
            Return Nothing
        End If
        ' The letter before the geresh counts in thousands and the letters after it are summed.
        ' "ה׳תשעו" gives 5×1000 + 400 + 300 + 70 + 6 = 5776.
        Dim HebGim() As String = Split(GimStr, "׳")
        ' The whole prefix goes to LetterValue, so a prefix longer than one letter counts as 0.
        ArcGim = LetterValue(HebGim(0)) * 1000
        For i As Short = 0 To HebGim(1).Length - 1
            ArcGim += LetterValue(HebGim(1).Substring(i, 1))
        Next
    End Function

    Public Function ArcGimNoElef(ByVal GimStr As String) As Short
        ArcGimNoElef = 0
        For i As Short = 0 To GimStr.Length - 1
            ' Sums letter values with no thousands part. Marks such as gershayim add 0, so "תשע״ו"
            ' gives 776.
            ArcGimNoElef += LetterValue(GimStr(i))
        Next
    End Function

    ''' <summary>
    ''' Expects a single letter. Final letter forms and any other text fall to Case Else and count
    ''' 0.
    ''' </summary>
    Public Function LetterValue(ByVal Letter As String) As Short
        Select Case Letter
            Case ""
                LetterValue = 0
            Case "א"
                LetterValue = 1
            Case "ב"
                LetterValue = 2
            Case "ג"
                LetterValue = 3
            Case "ד"
                LetterValue = 4
            Case "ה"
                LetterValue = 5
            Case "ו"
                LetterValue = 6
            Case "ז"
                LetterValue = 7
            Case "ח"
                LetterValue = 8
            Case "ט"
                LetterValue = 9
            Case "י"
                LetterValue = 10
            Case "כ"
                LetterValue = 20
            Case "ל"
                LetterValue = 30
            Case "מ"
                LetterValue = 40
            Case "נ"
                LetterValue = 50
            Case "ס"
                LetterValue = 60
            Case "ע"
                LetterValue = 70
            Case "פ"
                LetterValue = 80
            Case "צ"
                LetterValue = 90
            Case "ק"
                LetterValue = 100
            Case "ר"
                LetterValue = 200
            Case "ש"
                LetterValue = 300
            Case "ת"
                LetterValue = 400
            Case Else
                LetterValue = 0
        End Select
    End Function

    Public Function Binary(ByVal Num As Short) As String
        Dim Txt As String
        Dim I As Short
        ' Goes through octal and expands each digit to three bits, so leading zeros stay: 5 gives
        ' "101" and 8 ("10" in octal) gives "001000".
        Txt = Oct(Num)
        Binary = ""
        For I = 0 To Txt.Length - 1
            Select Case Txt.Substring(I, 1)
                Case "0"
                    Binary += "000"
                Case "1"
                    Binary += "001"
                Case "2"
                    Binary += "010"
                Case "3"
                    Binary += "011"
                Case "4"
                    Binary += "100"
                Case "5"
                    Binary += "101"
                Case "6"
                    Binary += "110"
                Case "7"
                    Binary += "111"
            End Select
        Next
    End Function

    ''' <summary>
    ''' Hebrew numeral for numbers up to 9999. 0 and values above 9999 give fixed strings, and
    ''' negatives get a trailing "-".
    ''' </summary>
    Public Function Gim(ByVal Number As Short, Optional ByVal WithGeresh As Boolean = True) As String
        Dim HebLetters1() As String = New String(22) {}
        Dim str As String = ""
        Dim GimNum As Short = Number
        Dim Minus As Short

        If GimNum > 9999 Then Return "####"
        If GimNum = 0 Then Return "לפני הבריאה"
        If GimNum < 0 Then
            Minus = -1
            GimNum = Math.Abs(GimNum)
        End If

        Dim i As Short
        ' HebLetters1 holds the value of each position of HebLetters: 1-9 at 1-9, 10-90 at 10-18,
        ' and 100-400 at 19-22.
        For i = 1 To 9
            HebLetters1(i) = i
        Next
        For i = 1 To 9
            HebLetters1(i + 9) = i * 10
        Next
        For i = 1 To 4
            HebLetters1(i + 18) = i * 100
        Next

        Dim Alef As Short = Int(GimNum / 1000) : Dim Elef As Short = GimNum - Int(GimNum / 1000) * 1000
        ' Mid is 1-based, so a thousands digit of 5 picks the 5th letter.
        If Alef >= 1 Then str = Mid(HebLetters, Alef, 1)
        If WithGeresh And str.Length > 0 Then str = str + "׳"
        If Elef = 0 Then
            ' An exact 1000 replaces the letter with a word. For larger exact thousands the word
            ' is appended: 5000 gives "ה׳ אלפים".
            If Alef = 1 Then str = " אלף"
            If Alef > 1 Then str = str + " אלפים"
            If Minus = -1 Then str += "-"
            Gim = str
            Exit Function
        End If

        ' One 400 is taken before the loop and the loop can take another, so 900 gives
        ' 400+400+100.
        If Elef >= 400 Then str = str + "ת" : Elef = Elef - 400

        Dim s As Short

        ' Each value is taken at most once, from the largest down. 776 after the first 400 leaves
        ' 376, giving 300, 70 and 6.
        For i = 22 To 1 Step -1
            s = HebLetters1(i)
            If Elef >= s Then str = str + Mid(HebLetters, i, 1) : Elef = Elef - s
        Next

        If Len(str) > 1 Then
            ' Endings 10+5 and 10+6 are rewritten as 9+6 and 9+7. For 15 this gives "טו".
            If Mid(str, Len(str), 1) = "ה" And Mid(str, Len(str) - 1, 1) = "י" Then str = Left(str, Len(str) - 2) + "טו"
            If Mid(str, Len(str), 1) = "ו" And Mid(str, Len(str) - 1, 1) = "י" Then str = Left(str, Len(str) - 2) + "טז"
        End If

        If WithGeresh Then
            Dim I1 As Short = InStr(str, "׳")
            ' The gershayim goes before the last letter when at least two characters follow the
            ' geresh, or follow the start if there is none. 5776 gives "ה׳תשע״ו", and 15 gives
            ' "ט״ו".
            If Len(str) - I1 >= 2 Then str = Left(str, Len(str) - 1) + "״" + Right(str, 1)
            ' A lone letter gets a geresh, so 5 gives "ה׳".
            If Len(str) = 1 Then str = str + "׳"
        End If
        If Minus = -1 Then str += "-"
        Return str
    End Function

    ''' <summary>
    ''' 100 to 1000
    ''' </summary>
    Public Function Gim100_to_900(ByVal N As Short, ByVal WithGeresh As Boolean) As String
        If WithGeresh Then
            ' N/100 is floating division, and the index rounds to even. 150 gives 1.5, so index 2
            ' is used; multiples of 100 map exactly.
            Gim100_to_900 = MeotGeresh(N / 100)
        Else
            Gim100_to_900 = Meot(N / 100)
        End If
    End Function

    ''' <summary>
    ''' 00 to 99
    ''' </summary>
    ''' <param name="N">00 to 99</param>
    Public Function Gim_0_to_99(ByVal N As Byte, ByVal WithGeresh As Boolean) As String
        If N > 99 Then MsgBox("N=" & N.ToString)
        Dim A As Byte, B As Byte
        Gim_0_to_99 = ""
        ' A is the tens digit and B the units digit. 15 and 16 are written with the 9 letter and B
        ' is raised by one, so 15 gives ט plus the 6 letter.
        A = Int(N / 10)
        B = N - A * 10
        Select Case A
            Case 0
                Gim_0_to_99 = ""
            Case 1
                If B = 5 Or B = 6 Then
                    Gim_0_to_99 = "ט"
                    B += 1
                Else
                    Gim_0_to_99 = "י"
                End If
            Case Else
                Gim_0_to_99 = HebLetters(A + 8)
        End Select
        If B <> 0 Then
            If A > 0 Then
                ' The gershayim is inserted only when both tens and units are present, so 20 gives
                ' a single letter.
                If WithGeresh Then Gim_0_to_99 += "״"
            End If
            Gim_0_to_99 += HebLetters(B - 1)
        End If
    End Function

    Public Function TimeString_To_Hours(ByVal MyTimeString As String) As Single
        Dim MyArray() As String = Split(MyTimeString, ":")
        Dim I As Short
        TimeString_To_Hours = 0
        For I = 0 To UBound(MyArray)
            TimeString_To_Hours = TimeString_To_Hours + Val(MyArray(I)) / 24 / 60 ^ I
        Next
    End Function

    Public Function AnsiToUnicode(ByRef a As String) As String
        Dim ch As String
        Dim i As Short
        Dim s As String
        Dim c As Short

        s = ""
        For i = 1 To Len(a)
            ch = Mid(a, i, 1)
            c = AscW(ch)
            ' Characters with codes of 256 and above are copied unchanged. Lower ones are re-read
            ' through Asc in the current ANSI code page before mapping.
            If c < 256 Then
                c = Asc(ch)
                Select Case c
                    Case 224 To 250 'a To z
                        ' Codes 224-250 are shifted by 1264 to 1488-1514; 224 gives 1488.
                        c += 1264
                    Case 39 'apostrof
                        ' The apostrophe becomes 1523, and quote or caret becomes 1524. These are
                        ' the values HexToUnicode turns back into ASCII marks.
                        c = 1523
                    Case 34, 94 '" and ^
                        c = 1524
                    Case 58 ' :
                        c = 1475
                    Case Else
                        c = c
                End Select
            End If
            s = s + ChrW(c)
        Next i
        AnsiToUnicode = s
    End Function

End Module
