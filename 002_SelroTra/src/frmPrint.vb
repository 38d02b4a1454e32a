''' <summary>
''' Shows a one-page print preview of the DataTable in DT and prints it as a ruled table with Title
''' centred above it. Load fills the printer list, restores the saved printer, paper size and
''' orientation, and refreshes the preview. Invalidating the preview regenerates its pages from its
''' document, and PrintPage hands each page to DrawPage. The toolbar handlers change font size,
''' orientation, zoom or printer in My.Settings before refreshing, and FormClosed saves those
''' settings. DT and Title must be assigned before the form loads, because DrawPage reads both.
''' </summary>
Public Class frmPrint

    Public DT As DataTable
    Public Title As String

    Private Sub frmPrint_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        My.Settings.Save()
    End Sub

    Private Sub frmPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Dim I As Short
        Dim Str As String

        tscmbPrinters.Items.Clear()
        For I = 0 To Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            Str = Drawing.Printing.PrinterSettings.InstalledPrinters(I)
            tscmbPrinters.Items.Add(Str)
        Next
        ' Assigning Text here can raise SelectedIndexChanged, which ignores the change because the
        ' combo is not focused.
        tscmbPrinters.Text = My.Settings.SelPrinterName

        With PrintDocument1.DefaultPageSettings
            .PaperSize = My.Settings.MyPaperSize
            .Landscape = My.Settings.MyLandscape
            ' If the saved printer is not installed, the system default is chosen instead, so
            ' PrinterName never holds a missing printer.
            If IsPrinterName(My.Settings.SelPrinterName) = True Then
                PrintDocument1.PrinterSettings.PrinterName = My.Settings.SelPrinterName
            Else
                SetDefaultPrinterName()
            End If
        End With
        ' The preview's document gets the same page settings, so preview and print use one paper
        ' size and orientation.
        ppc1.Document.DefaultPageSettings = PrintDocument1.DefaultPageSettings
        RefreshPreview()

    End Sub

    Private Function IsPrinterName(ByVal Str As String) As Boolean

        Dim I As Integer
        Dim Str1 As String
        ' Compares names exactly and case-sensitively, stopping at the first match; with no
        ' printers installed it returns False.
        IsPrinterName = False
        For I = 0 To Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            Str1 = Drawing.Printing.PrinterSettings.InstalledPrinters(I)
            If Str = Str1 Then
                IsPrinterName = True
                Exit For
            End If
        Next

    End Function

    Private Sub frmPrint_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
    End Sub

    Private Sub RefreshPreview()

        With ppc1
            ' Discards the cached preview pages so they are drawn again with the current settings.
            .InvalidatePreview()
        End With


    End Sub

    Private Function CheckBeforePrint() As Boolean

        Dim T%

        ' Stage 0 allows only tables under 10 rows: 9 rows print, while 10 show the message and
        ' return False.
        If frmMain.conLicense_Stage = 0 Then
            T = DT.Rows.Count
            If T < 10 Then
                CheckBeforePrint = True
            Else
                MsgBox("הדפסת עמוד זה חסומה בגירסת הדמו")
                CheckBeforePrint = False
            End If
        Else
            CheckBeforePrint = True
        End If

    End Function

    Private Sub PrintDocument1_BeginPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

    End Sub

    Private Sub PrintDocument1_EndPrint(sender As Object, e As Printing.PrintEventArgs) Handles PrintDocument1.EndPrint

        e = e

    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        DrawPage(e.Graphics, "PrintDocument1", PrintDocument1.DefaultPageSettings.PaperSize)
        ' The whole table goes on one page; rows that do not fit are not carried to a next page.
        e.HasMorePages = False

    End Sub

    Private Sub PrintTable()

        Dim Dr As DialogResult

        With PrintDialog1
            ' Any exception from these two flags is swallowed so the dialog still opens.
            Try
                .AllowCurrentPage = True
                .AllowSomePages = True
            Catch ex As Exception

            End Try
            Dr = .ShowDialog()
            If Dr = DialogResult.OK Then
                ' The chosen printer is stored before the row check, so it is remembered even when
                ' printing is refused.
                My.Settings.SelPrinterName = .PrinterSettings.PrinterName
                If CheckBeforePrint() = True Then
                    PrintDocument1.Print()
                End If
            End If
        End With

    End Sub

    Private Sub SetDefaultPrinterName()

        Dim I As Integer
        Dim Str1 As String


        ' Each installed printer is tried in turn until one reports itself as default. If none
        ' does, PrinterName is left on the last one tried and the saved name is unchanged.
        For I = 0 To Drawing.Printing.PrinterSettings.InstalledPrinters.Count - 1
            Str1 = Drawing.Printing.PrinterSettings.InstalledPrinters(I)
            PrintDocument1.PrinterSettings.PrinterName = Str1
            If PrintDocument1.PrinterSettings.IsDefaultPrinter = True Then
                My.Settings.SelPrinterName = Str1
                tscmbPrinters.Text = My.Settings.SelPrinterName
                Exit For
            End If
        Next


    End Sub

    ''' <summary>
    ''' Builds two coordinate arrays: D for horizontal lines (header, then one per row) and D1 for
    ''' vertical lines. It then centres the table on the page and draws the lines, title, footer,
    ''' headers and cells. Text positions are column centres, because the format is centre-aligned.
    ''' </summary>
    Public Sub DrawPage(Gr As Graphics, SenderName As String, PageSize As Printing.PaperSize)

        Dim D(0) As Single 'Coordinates of the horizontal lines
        Dim D1() As Single 'Coordinates of the vertical lines
        Dim F1 As Font
        Dim F2 As Font
        Dim I, J, T As Short
        Dim SumWidth! 'Sum of the maximal width of every column
        Dim X1!, X2!, X3!
        Dim Pn As Pen

        Dim CellMargin! 'The distance from up/down of the cell to the text

        Dim IsPortrait As Boolean 'False = Landscape
        Dim TextFormat As Drawing.StringFormat 'Text top/down alignment and RTL

        Dim HalfWidth!, ColCeneter!
        Dim H!

        ' D has Rows+2 entries: the table top, the header bottom and one bottom edge per row. D1
        ' has Columns+1 entries.
        ReDim D(DT.Rows.Count + 1)
        ReDim D1(DT.Columns.Count)

        'On Begin, setting the font to be used as the table font
        F1 = New Font("Arial", My.Settings.PrintingFontSize)
        F2 = New Font(F1.Name, CSng(F1.Size * 0.8), FontStyle.Bold)


        'Determining the Coordinates of the vertical Lines
        '-------------------------------------------------
        T = DT.Columns.Count
        Dim W(T - 1) As Single 'Maximal width of every column
        'Measure the Maximal Width for every column
        For I = 0 To T - 1
            ' Each column width is the widest of its bold header and all its cell texts. For
            ' example, a header 40 wide with cells 25 and 55 gives 55.
            W(I) = Gr.MeasureString(DT.Columns(I).ColumnName, F2).Width
            For J = 0 To DT.Rows.Count - 1
                X1 = Gr.MeasureString(DT.Rows(J).Item(I), F1).Width
                'Check Wi with the existing Width
                If X1 > W(I) Then
                    W(I) = X1
                End If
            Next
            'Add Wi to the Sum of all columns (for the table's half)
            SumWidth = SumWidth + W(I)
        Next

        'Calculate the lines positions (X1)
        D1(0) = 0
        ' For Hebrew the column order is reversed: widths 50, 30, 20 give D1 = 0, 20, 50, 100, so
        ' the last column is leftmost. The cell loop below reads columns as T-1-I to match.
        If InterfaceLanguage = cLanguage.Hebrew Then
            For I = 1 To T
                D1(I) = D1(I - 1) + W(T - I)
            Next
        Else
            For I = 1 To T
                D1(I) = D1(I - 1) + W(I - 1)
            Next
        End If

        'Determining the Coordinates of the horizontal Lines
        '---------------------------------------------------
        D(0) = 0
        D(1) = 0
        ' The header row is as tall as the tallest header text.
        For I = 0 To T - 1
            H = Gr.MeasureString(DT.Columns(I).ColumnName, F2).Height
            If H > D(1) Then
                D(1) = H
            End If
        Next
        For I = 2 To DT.Rows.Count + 1
            ' Every data row has the same height, 1.25 times the height of "A" in the header font,
            ' whatever the cell text.
            D(I) = D(I - 1) + Gr.MeasureString("A", F2).Height * 1.25
        Next

        'Compute the top/left margins
        '----------------------------
        If My.Settings.MyLandscape = False Then
            'Top margin
            X2 = (PageSize.Height - D(D.Length - 1)) / 2
            'Left margin
            X1 = (PageSize.Width - D1(D1.Length - 1)) / 2
        Else
            'Top margin
            X2 = (PageSize.Width - D(D.Length - 1)) / 2
            'Left margin
            X1 = (PageSize.Height - D1(D1.Length - 1)) / 2
        End If

        'Moving the table
        '----------------
        For I = 0 To D1.Length - 1
            ' Centring uses the MyLandscape setting. In landscape the paper's height and width are
            ' swapped, so the page is treated as turned. A page 1100 high with a table 400 high
            ' gives a top offset of 350.
            D1(I) += X1
        Next
        For I = 0 To D.Length - 1
            D(I) += X2
        Next

        'Draving the lines
        '-----------------
        Pn = New Pen(Color.Black)
        X1 = 1
        Pn.Width = X1
        ' T+1 vertical lines run from the table top to the last row's bottom.
        For I = 0 To T
            'Draw vertical lines
            Gr.DrawLine(Pn, D1(I), D(0), D1(I), D(D.Length - 1))
        Next
        ' Rows+2 horizontal lines: the top, the header bottom and each row bottom.
        For I = 0 To DT.Rows.Count + 1
            'Draw horizontal lines
            Gr.DrawLine(Pn, D1(0), D(I), D1(D1.Length - 1), D(I))
        Next

        'Creating Line Format
        '--------------------
        TextFormat = New StringFormat

        'Text format defines RTL Alignment
        If TextLanguage = cLanguage.Hebrew Then
            TextFormat.FormatFlags = StringFormatFlags.DirectionRightToLeft
        Else
            TextFormat.FormatFlags = 0
        End If

        'Text is aligned from Top-Center
        TextFormat.Alignment = StringAlignment.Center

        'Writing the Title and Row Headers
        '---------------------------------
        HalfWidth = 0
        CellMargin = 0

        ' A small gap of one tenth of a line keeps text off the cell's top edge.
        CellMargin = Gr.MeasureString("A", F2).Height * 0.1

        If My.Settings.MyLandscape = False Then
            ColCeneter = PageSize.Width / 2
        Else
            ColCeneter = PageSize.Height / 2
        End If

        'Draw Title
        X3 = D(0) - Gr.MeasureString("A", F1).Height
        ' The title sits one table-font line above the top border, centred on the page; doubled
        ' ampersands are drawn as one.
        Gr.DrawString(Title.Replace("&&", "&"), F1, Brushes.Black, ColCeneter, X3, TextFormat)

        'Draw Signature
        X3 = D(D.Length - 1) + CellMargin
        Using FSig As New Font(F1.Name, F1.Size * 0.7)
            Gr.DrawString("נדפס ע״י תוכנת חזון שמים" + vbCrLf + "www.calendar-tables.example", FSig, Brushes.Black, ColCeneter, X3, TextFormat)
        End Using

        For I = 0 To T - 1
            Dim ColHeader As String = ""
            'Draw Title
            If InterfaceLanguage = cLanguage.Hebrew Then
                ColHeader = DT.Columns(T - 1 - I).ColumnName
            Else
                ColHeader = DT.Columns(I).ColumnName
            End If

            'Draw Cells
            HalfWidth = (D1(I + 1) - D1(I)) / 2
            Gr.DrawString(ColHeader, F2, Brushes.Black, D1(I) + HalfWidth, D(0) + CellMargin * 0.3, TextFormat)

            For J = 0 To DT.Rows.Count - 1
                Dim CellText As String = ""
                If InterfaceLanguage = cLanguage.Hebrew Then
                    CellText = DT.Rows(J).Item(T - 1 - I).ToString
                Else
                    CellText = DT.Rows(J).Item(I).ToString
                End If
                ' Row J is drawn inside the band between D(J+1) and D(J+2).
                Gr.DrawString(CellText, F1, Brushes.Black, D1(I) + HalfWidth, D(J + 1) + CellMargin, TextFormat)
            Next
        Next

        ' Fonts, pen and format are created on every call, so they are released here to avoid
        ' leaking GDI handles over repeated preview refreshes.
        F1.Dispose()
        F2.Dispose()
        Pn.Dispose()
        TextFormat.Dispose()

    End Sub

    Private Sub tsbPrint_Click(sender As Object, e As EventArgs) Handles tsbPrint.Click

        PrintDocument1.Print()

    End Sub

    Private Sub tsbPlus_Click(sender As Object, e As EventArgs) Handles tsbPlus.Click

        ' Increases by 10% and decreases by dividing, so one click each way returns to the
        ' original size, for example 10 to 11 and back.
        My.Settings.PrintingFontSize *= 1.1
        RefreshPreview()

    End Sub

    Private Sub tsbMinus_Click(sender As Object, e As EventArgs) Handles tsbMinus.Click

        My.Settings.PrintingFontSize /= 1.1
        RefreshPreview()

    End Sub

    Private Sub tsbPortrait_Click(sender As Object, e As EventArgs) Handles tsbPortrait.Click

        My.Settings.MyLandscape = False
        ' The orientation is stored both in settings, which DrawPage reads for centring, and in
        ' the page settings copied to the preview.
        PrintDocument1.DefaultPageSettings.Landscape = My.Settings.MyLandscape
        ppc1.Document.DefaultPageSettings = PrintDocument1.DefaultPageSettings
        RefreshPreview()

    End Sub

    Private Sub tsbLandscape_Click(sender As Object, e As EventArgs) Handles tsbLandscape.Click

        My.Settings.MyLandscape = True
        PrintDocument1.DefaultPageSettings.Landscape = My.Settings.MyLandscape
        ppc1.Document.DefaultPageSettings = PrintDocument1.DefaultPageSettings
        RefreshPreview()

    End Sub

    Private Sub tsbZoomPlus_Click(sender As Object, e As EventArgs) Handles tsbZoomPlus.Click

        With ppc1
            ' Zoom changes only the preview's scale and does not touch the printed output or the
            ' settings.
            .Zoom *= 1.1
        End With

    End Sub

    Private Sub tsbZoomMinus_Click(sender As Object, e As EventArgs) Handles tsbZoomMinus.Click

        With ppc1
            .Zoom /= 1.1
        End With

    End Sub

    Private Sub tscmbPrinters_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tscmbPrinters.SelectedIndexChanged

        ' Only a change made by the user, with the combo focused, updates the printer.
        ' Programmatic Text assignments in Load and SetDefaultPrinterName leave it alone.
        If tscmbPrinters.Focused Then
            My.Settings.SelPrinterName = tscmbPrinters.Text
            PrintDocument1.PrinterSettings.PrinterName = My.Settings.SelPrinterName
        End If

    End Sub

End Class
