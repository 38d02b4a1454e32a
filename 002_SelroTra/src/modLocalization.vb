' Localizes and records the visible texts of Windows Forms. ChangeObjectsText and CN read a
' DataTable in which column 0 names an object and the later columns hold its texts, chosen by a
' language number plus one. ChangeObjectsText writes those texts into a form's controls, while CN
' returns a single string. WriteObjectsText goes the other way: it dumps each object's name and
' current text to a tab-separated file in the FixedTexts folder under MainPath. Most lookups sit
' inside empty Catch blocks, so a bad row or a missing control is skipped silently and the pass
' carries on.
Imports System.Windows.Forms
Module ModLocalization
    Private Records() As String
    Private FormNoMatch As String = "Form Name - No Match"
    Private ObjectNoMatch As String = "Object Name - No Match"

    ''' <summary>
    ''' Column 0 holds a slash-separated path from the form down to the object, for example
    ''' pnlTop/grpDates/lblFrom, and the number of parts picks the branch below. A DBNull path cell
    ''' fails the assignment and leaves ST empty.
    ''' </summary>
    Public Sub ChangeObjectsText(ByRef MyForm As Form, ByVal Language As Byte, ByVal DT As DataTable)
        Dim dr As DataRow
        Dim L() As String
        Dim T As String
        Dim ST As String
        For Each dr In DT.Rows
            ST = ""
            Try
                ST = dr.Item(0)
            Catch ex As Exception
            End Try
            L = Split(ST, "/")
            T = dr.Item(Language + 1).ToString
            ' When the cell for Language is blank, the text falls back to the previous column; a
            ' row with both cells blank changes nothing.
            If T = "" Then T = dr.Item(Language + 0).ToString
            If T <> "" Then
                ' Paths with more than three parts match no case and are ignored.
                Select Case UBound(L)
                    Case 0
                        Try
                            If ST = MyForm.Name Then
                                MyForm.Text = T
                            Else
                                ' Controls(ST) yields Nothing for an unknown name, so the Text
                                ' assignment throws and the empty Catch skips the row.
                                MyForm.Controls(ST).Text = T
                            End If
                        Catch ex As Exception

                        End Try
                    Case 1
                        If L(0) = "MenuStrip1" Then
                            Try
                                Dim C As MenuStrip = MyForm.Controls("MenuStrip1")
                                C.Items.Item(L(1)).Text = T
                            Catch ex As Exception
                            End Try
                        End If
                        Try
                            ' The three-letter prefix of the parent name decides how the child is
                            ' reached: group boxes and panels through Controls, tool strips
                            ' through Items. A parent name shorter than three characters makes
                            ' Substring throw, and the row is skipped.
                            If L(0).Substring(0, 3) = "grp" Or L(0).Substring(0, 3) = "pnl" Then MyForm.Controls(L(0)).Controls(L(1)).Text = T
                            If L(0).Substring(0, 3) = "tst" Then
                                Dim C As ToolStrip = MyForm.Controls(L(0))
                                C.Items.Item(L(1)).Text = T
                            End If
                        Catch ex As Exception
                        End Try
                    Case 2
                        If L(0) = "MenuStrip1" Then
                            Try
                                Dim C As MenuStrip = MyForm.Controls("MenuStrip1")
                                Dim MItem As ToolStripMenuItem = C.Items.Item(L(1))
                                MItem.DropDownItems.Item(L(2)).Text = T
                            Catch ex As Exception
                            End Try
                        End If

                        ' Three-part paths are applied only under a panel, and the middle part is
                        ' again classified by its prefix.
                        If L(0).StartsWith("pnl") Then
                            Try
                                If L(1).Substring(0, 3) = "grp" Or L(1).Substring(0, 3) = "pnl" Then MyForm.Controls(L(0)).Controls(L(1)).Controls(L(2)).Text = T
                                If L(1).Substring(0, 3) = "tst" Then
                                    Dim C As ToolStrip = MyForm.Controls(L(0)).Controls(L(1))
                                    Dim sss As String = C.Name
                                    C.Items.Item(L(2)).Text = T
                                End If
                            Catch ex As Exception
                            End Try
                        End If
                End Select
            End If
        Next
    End Sub
    ''' <summary>
    ''' Each line is name, tab, text: the form comes first, then each top-level control. MenuStrip1
    ''' adds its items and their drop-down items, and other controls are walked three levels deep.
    ''' The nesting is flattened, so the file holds no slash paths.
    ''' </summary>
    Public Sub WriteObjectsText(MyForm As Form)
        FileOpen(5, MainPath & "FixedTexts/" & MyForm.Name, OpenMode.Output)
        Try
            Print(5, MyForm.Name & vbTab & MyForm.Text & vbCrLf)
            For Each item In MyForm.Controls
                Print(5, item.Name & vbTab & item.Text & vbCrLf)
                If item.name = "MenuStrip1" Then
                    Dim MS As MenuStrip = item
                    For Each MI As ToolStripMenuItem In MS.Items
                        Print(5, MI.Name & vbTab & MI.Text & vbCrLf)
                        Try
                            For Each cont In MI.DropDownItems
                                Print(5, cont.Name & vbTab & cont.Text & vbCrLf)
                            Next
                        Catch ex As Exception

                        End Try

                    Next

                Else
                    ' Each level has its own empty Catch, so a failure inside one branch still
                    ' lets the following controls be written.
                    Try
                        For Each cnt1 In item.Controls
                            Print(5, cnt1.Name & vbTab & cnt1.Text & vbCrLf)
                            Try
                                For Each cnt2 In cnt1.Controls
                                    Print(5, cnt2.Name & vbTab & cnt2.Text & vbCrLf)
                                    Try
                                        For Each cnt3 In cnt2.Controls
                                            Print(5, cnt3.Name & vbTab & cnt3.Text & vbCrLf)
                                        Next
                                    Catch ex As Exception

                                    End Try
                                Next
                            Catch ex As Exception

                            End Try

                        Next
                    Catch ex As Exception

                    End Try
                End If
            Next
        Finally
            ' Finally releases file number 5 even when writing throws, so a later FileOpen on that
            ' number does not fail.
            FileClose(5)
        End Try
    End Sub
    ''' <summary>
    ''' Returns the text of the first row whose trimmed column 0 equals ObjectName. When no row
    ''' matches, or the matching row has no usable text, the result is ObjectText if it is non-blank
    ''' and an empty string otherwise.
    ''' </summary>
    Public Function CN(ByVal FormName As String, ByVal ObjectName As String, ByVal Language As Byte, ByVal DT As DataTable, Optional ByVal ObjectText As String = "") As String
        If Trim(ObjectText) <> "" Then CN = ObjectText Else CN = ""
        Dim dr As DataRow
        For Each dr In DT.Rows
            Dim ObN As String = ""
            Try
                ObN = dr.Item(0)
            Catch ex As Exception

            End Try
            If Trim(ObN) = Trim(ObjectName) Then
                Dim T As String = Nothing
                Try
                    ' A DBNull cell cannot convert to String, so the Catch leaves T as Nothing and
                    ' the Hebrew column is tried next.
                    T = Trim(dr.Item(Language + 1))
                Catch ex As Exception

                End Try
                If T = Nothing Or T = "" Then
                    Try
                        T = Trim(dr.Item("Hebrew"))
                    Catch ex As Exception

                    End Try
                    If T = Nothing Or T = "" Then Return CN
                End If
                ' Doubled quotes are collapsed and one outer pair is stripped, keeping at most
                ' 1000 characters after a leading quote. Then & becomes and, and ^ becomes the
                ' Hebrew gershayim. Example: a cell holding "A ""B"" & C" comes out as A "B" and
                ' C.
                T = Replace(T, """""", """")
                If Mid(T, 1, 1) = """" Then T = Mid(T, 2, 1000)
                If Right(T, 1) = """" Then T = Left(T, Len(T) - 1)
                T = Replace(T, "&", "and")
                T = Replace(T, "^", "״")
                T = Trim(T)
                Return T

            End If

        Next
    End Function
End Module
