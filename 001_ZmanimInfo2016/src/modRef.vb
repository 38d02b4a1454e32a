''' <summary>
''' Keeps a per-day reference table in the shared dtRef and offers a date-based linear blend of two
''' values. The table is either parsed from the embedded text resource or rebuilt with one row per
''' calendar day, each holding the same default value.
''' </summary>
Public Module modRef
    Public dtRef As DataTable
    Public Const DtRefTableFileName = "GeneralData\DtRefTable.txt"
    Public PointsValues(5) As Single

    ''' <summary>
    ''' Linear interpolation by day count between (date0, Value0) and (dateN, ValueN), using day
    ''' numbers from DateToJD. With date0 on day 0, dateN on day 10 and Seldate on day 3, m = 7 and
    ''' the result is (7*Value0 + 3*ValueN)/10. Dates outside the pair extrapolate, and equal date0
    ''' and dateN give 0/0, which yields NaN.
    ''' </summary>
    Public Function Average(ByVal date0 As Date _
                               , ByVal dateN As Date _
                               , ByVal Value0 As Single _
                               , ByVal ValueN As Single _
                               , ByVal Seldate As Date) As Single

        Average = 0
        Dim njd0 As Integer = DateToJD(date0, 0)
        Dim NjdN As Integer = DateToJD(dateN, 0)
        Dim Njd As Integer = DateToJD(Seldate, 0)
        Dim n As Integer = NjdN - njd0 + 1
        Dim t As Integer = Njd - njd0
        Dim N_mines_1_mines_t = NjdN - Njd
        Dim m As Integer = n - 1 - t
        Average = (Value0 * m + ValueN * (n - 1 - m)) / (n - 1)
    End Function

    Public Function Create_Ref_Table_From_Local_Resource() As Data.DataTable
        ' Parses the embedded text resource and returns the table without assigning dtRef, so the
        ' caller decides where it is stored.
        Return ConvertTextToDataTable(My.Resources.res_Zmanim.DtRefTable)
    End Function

    Public Sub Create_New_Ref_Table()
        dtRef = New Data.DataTable
        With dtRef
            .Columns.Add("תאריך")
            .Columns.Add("רפרקציה")
            ' A non-leap year, so the 365 days give every day/month label except 29 February.
            Dim d1 As Date = #1/1/2001#
            Dim dr As Data.DataRow
            For i As Int16 = 0 To 364
                Dim d2 As Date = d1.AddDays(i)
                dr = dtRef.NewRow
                ' Labels are day-first and stored as text, since the columns are added without a
                ' type.
                dr(0) = Format(d2, "dd/MM")
                dr(1) = "0.833"
                .Rows.Add(dr)
            Next
        End With
    End Sub
End Module
