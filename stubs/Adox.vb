' Stand-ins for ADODB.Connection and the ADOX catalog classes (Microsoft's COM libraries for Jet,
' which this machine lacks). They make the "Access" file and its tables in the store of the Jet
' stand-in (stubs/OleDb.vb): a plain SQLite file. Only the members ModCreateAccessDB calls are here.
Namespace Global.ADODB
    Public Class Connection
        Friend ReadOnly Verbindung As New System.Data.OleDb.OleDbConnection

        Public Sub Open(verbindungstext As String)
            Verbindung.ConnectionString = verbindungstext
            Verbindung.Open()
        End Sub

        Public Sub Close()
            Verbindung.Close()
        End Sub

        ' 1 is adStateOpen, 0 adStateClosed.
        Public ReadOnly Property State As Integer
            Get
                Return If(Verbindung.Lite IsNot Nothing, 1, 0)
            End Get
        End Property
    End Class
End Namespace

Namespace Global.ADOX
    Public Enum DataTypeEnum
        adInteger = 3
        adDouble = 5
        adDate = 7
        adVarWChar = 202
    End Enum

    Public Class Catalog
        Public Property ActiveConnection As ADODB.Connection
        Public ReadOnly Property Tables As New Tables(Me)

        ''' <summary>Makes the new, empty database file.</summary>
        Public Sub Create(verbindungstext As String)
            ' This stub only opens and closes a connection to make the file and leaves
            ' ActiveConnection unset, unlike ADOX, whose Create also sets ActiveConnection to the
            ' new database.
            Dim c As New ADODB.Connection
            c.Open(verbindungstext)
            c.Close()
        End Sub
    End Class

    Public Class Tables
        Private ReadOnly Katalog As Catalog

        Friend Sub New(katalog As Catalog)
            Me.Katalog = katalog
        End Sub

        ''' <summary>
        ''' This stub only runs CREATE TABLE and keeps no list, so the appended table cannot be read
        ''' back from Tables, unlike ADOX.
        ''' </summary>
        Public Sub Append(tabelle As Table)
            Dim spalten = tabelle.Columns.Liste.Select(Function(s) "[" & s.Name.Replace("]", "]]") & "] " & s.SqlTyp & If(s.Properties("Nullable").Value, "", " NOT NULL"))
            Dim cmd As New System.Data.OleDb.OleDbCommand("CREATE TABLE [" & tabelle.Name & "] (" & String.Join(", ", spalten) & ")", Katalog.ActiveConnection.Verbindung)
            cmd.ExecuteNonQuery()
        End Sub
    End Class

    Public Class Table
        Public Property Name As String
        Public Property ParentCatalog As Catalog
        Public ReadOnly Property Columns As New Columns
    End Class

    Public Class Columns
        Friend ReadOnly Liste As New List(Of Column)

        Public Sub Append(name As String, typ As DataTypeEnum, groesse As Integer)
            Liste.Add(New Column With {.Name = name, .Typ = typ, .Groesse = groesse})
        End Sub

        Default Public ReadOnly Property Item(name As String) As Column
            Get
                Return Liste.First(Function(s) s.Name = name)
            End Get
        End Property
    End Class

    Public Class Column
        Public Property Name As String
        Friend Typ As DataTypeEnum
        Friend Groesse As Integer
        Public ReadOnly Property Properties As New Properties

        Friend ReadOnly Property SqlTyp As String
            Get
                Select Case Typ
                    Case DataTypeEnum.adInteger : Return "INTEGER"
                    Case DataTypeEnum.adDouble : Return "DOUBLE"
                    Case DataTypeEnum.adDate : Return "DATETIME"
                    Case Else : Return "VARCHAR(" & Groesse & ")"
                End Select
            End Get
        End Property
    End Class

    Public Class Properties
        Private ReadOnly Werte As New Dictionary(Of String, [Property])

        ' A column is not nullable until its Nullable property says so, as in Jet.
        Default Public ReadOnly Property Item(name As String) As [Property]
            Get
                If Not Werte.ContainsKey(name) Then Werte(name) = New [Property] With {.Value = False}
                Return Werte(name)
            End Get
        End Property
    End Class

    Public Class [Property]
        Public Property Value As Object
    End Class
End Namespace
