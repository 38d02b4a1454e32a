''' <summary>
''' The files the program writes: the places file as FrmLocationsList saves and reopens it, and an
''' export to Excel.
''' </summary>
Public Class FileTests

    <Fact>
    Public Sub PlacesFileKeepsItsCellsOverSaveAndReopen()
        ' A fixed name in the temp folder, overwritten on each run.
        Dim File = IO.Path.Combine(IO.Path.GetTempPath(), "places-test.Plc")
        Dim Places As DataTable = New Gate("").GetDtLocations()
        ' A sort on DefaultView does not reorder Rows, so Last is the last row in stored order,
        ' which a save and reopen must keep.
        Places.DefaultView.Sort = "English"
        Dim Last = Places.Rows(Places.Rows.Count - 1).ItemArray
        ' Two rounds, so a file written from a reopened table also reads back the same.
        For Round As Integer = 1 To 2
            ModFiles.SaveSimpleDataTable(File, Places)
            ModFiles.OpenSimpleDataTable(File, Places)
        Next
        Assert.Equal(Last, Places.Rows(Places.Rows.Count - 1).ItemArray)
        Places.DefaultView.RowFilter = "Chabad = '*'"
        ' Exactly one place carries the '*' mark.
        Assert.Equal(1, Places.DefaultView.Count)
    End Sub

    <Fact>
    Public Sub ExcelExportWritesTheTableThatOpensAgain()
        Ui.Run(Sub()
                   Dim Dt As New DataTable("זמנים")
                   Dt.Columns.Add("שם")
                   Dt.Columns.Add("זמן")
                   Dt.Rows.Add("זריחה", "06:39")
                   Dt.Rows.Add("שקיעה", "1/2")
                   Dim File = IO.Path.Combine(IO.Path.GetTempPath(), "export-test.xlsx")
                   Assert.True(ModFiles.ExportDatatableToExcelNew(File, Dt, False))
                   Dim Back = ModFiles.ImportFromExcel(File)
                   Assert.Equal({"שם", "זמן"}, Back.Columns.Cast(Of DataColumn).Select(Function(C) C.ColumnName).ToArray())
                   ' "1/2" must come back as the same text, not turned into a date or a number.
                   Assert.Equal({"זריחה", "06:39", "שקיעה", "1/2"}, Back.Rows.Cast(Of DataRow).SelectMany(Function(R) R.ItemArray).ToArray())
               End Sub)
    End Sub
End Class
