' Shows file and folder dialogs on Frm02selectdatabase and hands the choice back through the
' shared ph. Cpath picks a database file and also sets SQLdbName, accepting it only if the file
' can be opened. The folder searches start in the CashBooks folder or at the backup path read by
' Besitzer. Cancelling a dialog leaves ph as it was.
Imports System.IO
Module ModSelectDatabase
    Public Sub Cpath()
        Dim myStream As Stream = Nothing
        Frm02selectdatabase.ofd1.Title = SearchTitel
        Frm02selectdatabase.ofd1.InitialDirectory = OrtEigDat & "CashBooks"
        Frm02selectdatabase.ofd1.Filter = Suchfilter
        ' FilterIndex is 1-based, so the second filter pair in Suchfilter is preselected.
        Frm02selectdatabase.ofd1.FilterIndex = 2
        Frm02selectdatabase.ofd1.FileName = ""
        Frm02selectdatabase.ofd1.RestoreDirectory = True
        If Frm02selectdatabase.ofd1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Try
                ' Opening the file tests that it is readable; on an exception ph and SQLdbName are
                ' not changed.
                myStream = Frm02selectdatabase.ofd1.OpenFile()
                If (myStream IsNot Nothing) Then
                    ph = Frm02selectdatabase.ofd1.FileName
                    SQLdbName = Frm02selectdatabase.ofd1.SafeFileName  'holt auch den Namen
                End If

            Catch ex As Exception
                MessageBox.Show("Cannot read file from disk. Original error: " & ex.Message)
            Finally
                If (myStream IsNot Nothing) Then     ' Check this again, since we need to make sure we didn't throw an exception on open.
                    myStream.Close()
                End If
            End Try
        End If
    End Sub
    Public Sub SearchFolder()   'Datenbank finden bei Backup, CSV, Dbox, XML
        Frm02selectdatabase.FDB1.SelectedPath = OrtEigDat & "CashBooks"
        Frm02selectdatabase.FDB1.ShowNewFolderButton = True
        Frm02selectdatabase.FDB1.Description = SearchTitel
        If Frm02selectdatabase.FDB1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ph = Frm02selectdatabase.FDB1.SelectedPath
        End If
    End Sub
    Public Sub SearchFolderBackup()   'Datenbank finden bei Backup
        ' BackupPlatz is filled from the Backuppfad field when Besitzer runs.
        Frm02selectdatabase.FDB1.SelectedPath = BackupPlatz
        Frm02selectdatabase.FDB1.ShowNewFolderButton = True
        Frm02selectdatabase.FDB1.Description = SearchTitel
        If Frm02selectdatabase.FDB1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ph = Frm02selectdatabase.FDB1.SelectedPath
        End If
    End Sub
End Module
