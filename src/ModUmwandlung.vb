Module ModUmwandlung
    Private wo As Integer, ges As Integer
    ''' <summary>
    ''' Only the first comma becomes a point, so "12,50" gives "12.50"; empty input gives "0".
    ''' </summary>
    Public Function ChangeKomma(Komma) As Object    ' von Komma zu .                 '6.5.15
        If InStr(1, Komma, ",", vbBinaryCompare) > 0 Then
            wo = InStr(1, Komma, ",", vbBinaryCompare)
            ges = Len(Komma)
            Return Left(Komma, wo - 1) & "." & Right(Komma, ges - wo)
        Else
            Return IIf(Komma <> "", Komma, "0")
        End If
    End Function
    ''' <summary>
    ''' Every apostrophe is replaced, so none is left to end a quoted query string.
    ''' </summary>
    Public Function ChangeApostroph(Apostroph) As Object    ' von ' zu ’                 '6.5.15
        If InStr(1, Apostroph, "'", vbBinaryCompare) > 0 Then
            Return Replace(Apostroph, "'", "’")
        Else
            Return IIf(Apostroph <> "", Apostroph, "")
        End If
    End Function
    ''' <summary>
    ''' Zero padding keeps the result at eight characters in yyyyMMdd order, so stored dates sort
    ''' correctly as text.
    ''' </summary>
    Public Function GetGlobalDate(ByVal givenDatum As DateTime) As String
        Dim tag As String = Format(givenDatum.Day, "00")
        Dim monat As String = Format(givenDatum.Month, "00")
        Dim jahr As String = Format(givenDatum.Year, "0000")
        Return jahr & monat & tag
    End Function
    Public Function StringToDate(ByVal givenString As String) As DateTime
        ' GetGlobalDate writes Gregorian years, so they are read in the invariant culture, whatever
        ' calendar the user's culture has (the Thai one counts 543 years more).
        Dim culture As System.Globalization.CultureInfo = System.Globalization.CultureInfo.InvariantCulture
        ' Inverse of GetGlobalDate; anything but eight digits in that pattern throws a
        ' FormatException.
        Return DateTime.ParseExact(givenString, "yyyyMMdd", culture)
    End Function
End Module
