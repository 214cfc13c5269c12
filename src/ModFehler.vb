''' <summary>
''' Moves the database file Mydatabase3 into the Probs folder under FullPfad under the name
''' AktualDB, creating the folder if needed and first deleting any file already there.
''' </summary>
Module ModFehler
    Public Sub DBfehler()
        Dim sTest As String = FullPfad & "Probs\" & AktualDB
        If Not System.IO.Directory.Exists(FullPfad & "Probs") Then
            Try
                System.IO.Directory.CreateDirectory(FullPfad & "\Probs")
            Catch ex As Exception
            End Try
        End If
        If System.IO.File.Exists(sTest) Then Kill(sTest)
        My.Computer.FileSystem.MoveFile(Mydatabase3, FullPfad & "Probs\" & AktualDB)
    End Sub
End Module
