' Stand-in for Excel's automation object "Excel.Application" (Excel is not on this machine).
' CreateObject finds it by its ProgId. It holds only the members ModCreateExcel and CheckExcell call;
' Workbook.SaveAs writes a real .xlsx file through ClosedXML.
Namespace Global.Excel
    <Runtime.InteropServices.ProgId("Excel.Application")>
    Public Class Application
        Public ReadOnly Property Workbooks As New Workbooks
        Public Property DisplayAlerts As Boolean = True

        Public Sub Quit()
        End Sub
    End Class

    Public Class Workbooks
        Public Function Add() As Workbook
            Return New Workbook
        End Function
    End Class

    Public Class Workbook
        Private ReadOnly Buch As New ClosedXML.Excel.XLWorkbook

        Public Function Worksheets(index As Integer) As Worksheet
            While Buch.Worksheets.Count < index
                Buch.Worksheets.Add("Sheet" & (Buch.Worksheets.Count + 1))
            End While
            Return New Worksheet(Buch.Worksheet(index))
        End Function

        Public Sub SaveAs(pfad As String)
            Buch.SaveAs(pfad)
        End Sub
    End Class

    Public Class Worksheet
        Private ReadOnly Blatt As ClosedXML.Excel.IXLWorksheet

        Friend Sub New(blatt As ClosedXML.Excel.IXLWorksheet)
            Me.Blatt = blatt
        End Sub

        Public Function Range(adresse As String) As Range
            Return New Range(Blatt.Range(adresse))
        End Function

        Public ReadOnly Property Columns As Columns
            Get
                Return New Columns(Blatt)
            End Get
        End Property
    End Class

    Public Class Columns
        Private ReadOnly Blatt As ClosedXML.Excel.IXLWorksheet

        Friend Sub New(blatt As ClosedXML.Excel.IXLWorksheet)
            Me.Blatt = blatt
        End Sub

        ' The widths follow the contents where the fonts can be measured; otherwise they stay.
        Public Sub AutoFit()
            Try
                Blatt.Columns().AdjustToContents()
            Catch ex As Exception
            End Try
        End Sub
    End Class

    Public Class Range
        Private ReadOnly Bereich As ClosedXML.Excel.IXLRange

        Friend Sub New(bereich As ClosedXML.Excel.IXLRange)
            Me.Bereich = bereich
        End Sub

        ''' <summary>A range of the given size from this range's first cell.</summary>
        Public Function Resize(zeilen As Integer, spalten As Integer) As Range
            Dim a = Bereich.FirstCell().Address
            Return New Range(Bereich.Worksheet.Range(a.RowNumber, a.ColumnNumber, a.RowNumber + zeilen - 1, a.ColumnNumber + spalten - 1))
        End Function

        ''' <summary>A two-dimensional array fills the range cell by cell; a single value goes into every cell.</summary>
        Public WriteOnly Property Value As Object
            Set(wert As Object)
                Dim feld = TryCast(wert, Array)
                For Each zelle In Bereich.Cells()
                    Dim w As Object = wert
                    If feld IsNot Nothing Then
                        w = feld.GetValue(zelle.Address.RowNumber - Bereich.RangeAddress.FirstAddress.RowNumber, zelle.Address.ColumnNumber - Bereich.RangeAddress.FirstAddress.ColumnNumber)
                    End If
                    zelle.Value = If(TypeOf w Is DBNull, Nothing, w)
                Next
            End Set
        End Property

        Public ReadOnly Property Font As Font
            Get
                Return New Font(Bereich)
            End Get
        End Property
    End Class

    Public Class Font
        Private ReadOnly Bereich As ClosedXML.Excel.IXLRange

        Friend Sub New(bereich As ClosedXML.Excel.IXLRange)
            Me.Bereich = bereich
        End Sub

        Public WriteOnly Property Bold As Boolean
            Set(value As Boolean)
                Bereich.Style.Font.Bold = value
            End Set
        End Property
    End Class
End Namespace
