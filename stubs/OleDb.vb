' Stand-in for the Jet OLE DB provider (System.Data.OleDb with Microsoft.Jet.OLEDB.4.0), which is a
' Windows DLL. It holds only the members elraRix calls and hands them on to SQLite through
' Mono.Data.Sqlite: the connection opens the file named by Data Source in the Jet connection string.
Namespace OleDb

    Public Class OleDbConnection
        Friend ReadOnly Inner As Mono.Data.Sqlite.SqliteConnection

        Shared Sub New()
            Mono.Data.Sqlite.SqliteFunction.RegisterFunction(GetType(YearFunction))
        End Sub

        Public Sub New(ByVal connectionString As String)
            Dim dataSource As String = ""
            For Each part As String In connectionString.Split(";"c)
                Dim pair() As String = part.Split(New Char() {"="c}, 2)
                ' Every key but Data Source, Provider included, is ignored, so a string with no
                ' Provider opens here, where the real OleDbConnection throws an ArgumentException.
                If pair.Length = 2 AndAlso pair(0).Trim().ToLowerInvariant() = "data source" Then dataSource = pair(1).Trim()
            Next
            Inner = New Mono.Data.Sqlite.SqliteConnection("Data Source=" & dataSource & ";Version=3")
        End Sub

        Public ReadOnly Property State As System.Data.ConnectionState
            Get
                Return Inner.State
            End Get
        End Property

        Public Sub Open()
            Inner.Open()
        End Sub

        Public Sub Close()
            Inner.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Inner As New Mono.Data.Sqlite.SqliteCommand()
        Private myConnection As OleDbConnection
        Public ReadOnly Parameters As New OleDbParameterCollection(Inner)

        Public Sub New()
        End Sub

        Public Sub New(ByVal query As String, ByVal connection As OleDbConnection)
            CommandText = query
            Me.Connection = connection
        End Sub

        Public Property Connection As OleDbConnection
            Get
                Return myConnection
            End Get
            Set(ByVal value As OleDbConnection)
                myConnection = value
                ' Setting Nothing throws a NullReferenceException here, while the real
                ' OleDbCommand accepts a null connection.
                Inner.Connection = value.Inner
            End Set
        End Property

        Public Property CommandText As String
            Get
                Return Inner.CommandText
            End Get
            Set(ByVal value As String)
                Inner.CommandText = value
            End Set
        End Property

        Public Function ExecuteNonQuery() As Integer
            Return Inner.ExecuteNonQuery()
        End Function
    End Class

    ' Jet binds ? markers by position, whatever the names; SQLite maps an unmatched name to its position too.
    Public Class OleDbParameterCollection
        Private ReadOnly command As Mono.Data.Sqlite.SqliteCommand

        Friend Sub New(ByVal command As Mono.Data.Sqlite.SqliteCommand)
            Me.command = command
        End Sub

        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            command.Parameters.AddWithValue(parameterName, value)
        End Sub
    End Class

    Public Class OleDbDataAdapter
        Public SelectCommand As OleDbCommand

        Public Function Fill(ByVal dataSet As System.Data.DataSet) As Integer
            Return New Mono.Data.Sqlite.SqliteDataAdapter(SelectCommand.Inner).Fill(dataSet)
        End Function
    End Class

    ' Access's Year() of a date, which SQLite lacks.
    <Mono.Data.Sqlite.SqliteFunction(Name:="Year", Arguments:=1, FuncType:=Mono.Data.Sqlite.FunctionType.Scalar)>
    Public Class YearFunction
        Inherits Mono.Data.Sqlite.SqliteFunction

        Public Overrides Function Invoke(ByVal args() As Object) As Object
            If args(0) Is Nothing OrElse TypeOf args(0) Is System.DBNull Then Return System.DBNull.Value
            Return System.Convert.ToDateTime(args(0), System.Globalization.CultureInfo.InvariantCulture).Year
        End Function
    End Class

End Namespace
