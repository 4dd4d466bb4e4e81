' Stand-in for Oracle.DataAccess.Client (Oracle's ODP.NET client), which can't be had here:
' the calls the program makes are handed on to Npgsql against PostgreSQL, whose parser takes
' the :name placeholders of the given SQL as they are.
Imports Npgsql
Imports NpgsqlTypes

Namespace Oracle.DataAccess.Client

    ''' <summary>
    ''' Only five members, numbered 0 to 4 in order and used by fncNpgsqlCommand as indexes into
    ''' mtypNpgsql; ODP.NET's OracleDbType has many more members.
    ''' </summary>
    Public Enum OracleDbType
        Varchar2
        Int32
        Int64
        [Decimal]
        [Date]
    End Enum

    Public Class OracleParameter
        Public Value As Object
        Friend ReadOnly mstrName As String
        Friend ReadOnly menmType As OracleDbType

        ''' <summary>
        ''' This constructor is Friend, so parameters can only be made through Parameters.Add,
        ''' unlike ODP.NET, whose OracleParameter has public constructors.
        ''' </summary>
        Friend Sub New(ByVal strName As String, ByVal enmType As OracleDbType)
            mstrName = strName
            menmType = enmType
        End Sub
    End Class

    Public Class OracleParameterCollection
        Friend ReadOnly mlst As New List(Of OracleParameter)

        Public Function Add(ByVal strName As String, ByVal enmType As OracleDbType) As OracleParameter
            Dim prm As New OracleParameter(strName, enmType)
            mlst.Add(prm)
            Return prm
        End Function
    End Class

    Public Class OracleCommand

        Public CommandText As String = ""
        Public Connection As OracleConnection
        ' ODP.NET binds by position unless set; Npgsql always binds by name.
        Public BindByName As Boolean
        Public ReadOnly Parameters As New OracleParameterCollection

        Private Shared ReadOnly mtypNpgsql() As NpgsqlDbType = {NpgsqlDbType.Varchar, NpgsqlDbType.Integer, NpgsqlDbType.Bigint, NpgsqlDbType.Numeric, NpgsqlDbType.Timestamp}

        Friend Function fncNpgsqlCommand() As NpgsqlCommand
            Dim cmd As New NpgsqlCommand(CommandText, Connection.mcnnNpgsql)
            For Each prm As OracleParameter In Parameters.mlst
                cmd.Parameters.Add(prm.mstrName, mtypNpgsql(prm.menmType)).Value = If(prm.Value, DBNull.Value)
            Next
            Return cmd
        End Function

        ' The Npgsql command behind the last ExecuteReader, released by Dispose
        Private mcmdReader As NpgsqlCommand

        Public Function ExecuteReader() As OracleDataReader
            mcmdReader = fncNpgsqlCommand()
            Return New OracleDataReader(mcmdReader.ExecuteReader())
        End Function

        Public Sub Dispose()
            If mcmdReader IsNot Nothing Then mcmdReader.Dispose()
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Using cmd As NpgsqlCommand = fncNpgsqlCommand()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

    End Class

    Public Class OracleDataReader

        Private ReadOnly mrdrNpgsql As NpgsqlDataReader

        Friend Sub New(ByVal rdr As NpgsqlDataReader)
            mrdrNpgsql = rdr
        End Sub

        Public Function Read() As Boolean
            Return mrdrNpgsql.Read()
        End Function

        Default Public ReadOnly Property Item(ByVal strName As String) As Object
            Get
                Return mrdrNpgsql(strName)
            End Get
        End Property

        Public ReadOnly Property IsClosed() As Boolean
            Get
                Return mrdrNpgsql.IsClosed
            End Get
        End Property

        Public Sub Close()
            mrdrNpgsql.Close()
        End Sub

    End Class

    Public Class OracleDataAdapter

        Private ReadOnly mcmd As OracleCommand

        Public Sub New(ByVal cmd As OracleCommand)
            mcmd = cmd
        End Sub

        Public Function Fill(ByVal dtb As DataTable) As Integer
            Using adp As New NpgsqlDataAdapter(mcmd.fncNpgsqlCommand())
                Return adp.Fill(dtb)
            End Using
        End Function

    End Class

End Namespace
