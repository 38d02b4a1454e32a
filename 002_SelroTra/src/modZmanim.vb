' Loads zmanim tables from the ZmanimTables folder under MainPath and lets the user pick a table
' file through an open-file dialog. The picker returns only the bare file name, which is the form
' GetDtZmanim takes, since GetDtZmanim adds MainPath and the folder itself.
Imports System.Windows.Forms
Imports Zmanim_Info_2016

Module modZmanim
    Public Function GetDtZmanim(FileName As String) As DataTable
        Dim DT As New DataTable
        ZmanimTable_Save_Or_Open(MainPath & "ZmanimTables\" & FileName, OpenMode.Input, DT, True)
        Return DT

    End Function


    Friend Function SelectZmanimFilenameShort(FileName As String, Filter As String, InitialDirectory As String) As String
        Dim LoadDialog As New OpenFileDialog
        With LoadDialog
            .InitialDirectory = MainPath & InitialDirectory
            .FileName = FileName.Replace(.InitialDirectory, "")
            .Filter = Filter & " Files (*." & Filter & ")|*." & Filter
        End With
        ' These assignments replace the ones just made, so the dialog opens in InitialDirectory as
        ' passed and preselects FileName unchanged. Only the Filter survives; for example, Filter
        ' zmn gives zmn Files (*.zmn)|*.zmn.
        With LoadDialog
            .InitialDirectory = InitialDirectory
            .FileName = FileName
        End With
        If LoadDialog.ShowDialog = DialogResult.OK Then
            If Not LoadDialog.FileName.Contains(LoadDialog.InitialDirectory) Then
                ' A file from outside InitialDirectory brings up a Hebrew prompt asking whether to
                ' copy it into the zmanim folder. No or Cancel returns an empty string, as does
                ' cancelling the dialog.
                If MsgBox("הקובץ הנבחר הוא מספריה אחרת. העתק לספריית הזמנים?", MsgBoxStyle.YesNoCancel Or MsgBoxStyle.MsgBoxRtlReading) <> MsgBoxResult.Yes Then
                    Return ""
                End If
            End If
            Zmanim_Info_2016.ModFiles.CopyFileToSelectDir(LoadDialog.FileName, LoadDialog.InitialDirectory)
            Dim FL As New System.IO.FileInfo(LoadDialog.FileName)
            Return FL.Name
        Else
            Return ""
        End If
    End Function
End Module
