' Exports an ADO recordset to a semicolon-separated file chosen by the user. CreaCSVDaRecordset
' asks for the path, confirms any overwrite and shows a wait form while RecordsetToCSV builds the
' whole text in memory. It then writes that text in one go as UTF-8.
Imports ADODB

Module basCreaCSVDaRecordset
    Public Sub CreaCSVDaRecordset(ByVal rsData As ADODB.Recordset)
        Dim NomeFile As String
        Dim s As String
        Dim frm = New frmAttesaExportCSV
        frm.SaveFileDialogCSV.Title = "Seleziona la cartella dove salvare il file"
        frm.SaveFileDialogCSV.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.Personal)
        frm.SaveFileDialogCSV.Filter = "File(*.csv)|*.csv"
        If frm.SaveFileDialogCSV.ShowDialog = DialogResult.OK Then
            ' The wait form stays open until every exit path closes it.
            frm.Show()
            NomeFile = frm.SaveFileDialogCSV.FileName
            If Trim(NomeFile) = "" Then
                frm.Close()
                Exit Sub
            End If
            If System.IO.File.Exists(frm.SaveFileDialogCSV.FileName) Then
                If MsgBox("File già esistente, sovrascrivere?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "File di destinazione") = MsgBoxResult.Yes Then
                    ' The old file is deleted only after a Yes; a No closes the form and exits
                    ' without writing.
                    Kill(frm.SaveFileDialogCSV.FileName)
                Else
                    frm.Close()
                    Exit Sub
                End If
            End If
            Dim file As System.IO.StreamWriter
            ' The text is built before the file is opened; a failure closes the wait form.
            Try
                s = RecordsetToCSV(rsData, True, "")
            Catch
                frm.Close()
                ' Rethrowing passes the failure to the caller with the wait form already closed.
                Throw
            End Try
            file = My.Computer.FileSystem.OpenTextFileWriter(NomeFile, False, System.Text.Encoding.UTF8)
            ' WriteLine adds one line break after the last row, which already ends with vbCrLf.
            file.WriteLine(s)
            file.Close()
        End If
        frm.Close()
    End Sub

    Private Function RecordsetToCSV(ByVal rsData As Recordset, Optional ByVal ShowColumnNames As Boolean = True, Optional ByVal NULLStr As String = "") As String
        Dim colIndex As Integer
        Dim result As String = ""

        ' Every column name is followed by ";", so columns A and B give the header "A;B;" followed
        ' by a line break.
        If ShowColumnNames Then
            For colIndex = 0 To rsData.Fields.Count - 1
                If colIndex = 0 Then
                    result = rsData.Fields(colIndex).Name & ";"
                Else
                    result &= rsData.Fields(colIndex).Name & ";"
                End If
            Next
            result &= vbCrLf
        End If

        ' GetString reads from the current record to the end, separating fields with ";" and rows
        ' with vbCrLf. Null values become NULLStr.
        result &= rsData.GetString(StringFormatEnum.adClipString, -1, ";", vbCrLf, NULLStr)

        Return result
    End Function

End Module
