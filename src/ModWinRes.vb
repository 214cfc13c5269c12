''' <summary>
''' Keeps the last accepted registration (owner data and key) in a file under OrtEigRes, so that
''' new books and later starts find it.
''' </summary>
Module ModWinRes
    ''' <summary>
    ''' Reads the saved registration into the wr... variables. Without a file they keep their values.
    ''' </summary>
    Public Sub AdVers()
        Dim datei As String = OrtEigRes & "\WinRes.txt"
        If Not IO.File.Exists(datei) Then Exit Sub
        Dim z() As String = IO.File.ReadAllLines(datei)
        If z.Length < 9 Then Exit Sub
        wrName1 = z(0) : wrName2 = z(1) : wrStreet = z(2) : wrPLZ = z(3) : wrOrt = z(4)
        wrNameUser = z(5) : wrEmail = z(6) : wrpw6 = Val(z(7)) : wrpw7 = Val(z(8))
    End Sub

    ''' <summary>
    ''' Saves the owner data and the key of the level just accepted: Puk 4 keeps it as wrpw6, Puk 5
    ''' as wrpw7.
    ''' </summary>
    Public Sub checkWinRes()
        wrName1 = Name1 : wrName2 = Name2 : wrStreet = Street : wrPLZ = PLZ : wrOrt = Ort
        wrNameUser = NameUser : wrEmail = Email
        If Puk = 4 Then wrpw6 = NewReg
        If Puk = 5 Then wrpw7 = NewReg
        Try
            IO.Directory.CreateDirectory(OrtEigRes)
            IO.File.WriteAllLines(OrtEigRes & "\WinRes.txt", {wrName1, wrName2, wrStreet, wrPLZ, wrOrt, wrNameUser, wrEmail, CStr(wrpw6), CStr(wrpw7)})
        Catch ex As Exception
        End Try
    End Sub
End Module
