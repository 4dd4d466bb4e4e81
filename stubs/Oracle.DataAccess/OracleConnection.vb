' Stand-in for Oracle.DataAccess.Client (Oracle's ODP.NET client), which can't be had here:
' the calls the program makes are handed on to Npgsql against PostgreSQL.
Imports Npgsql

Namespace Oracle.DataAccess.Client

    ''' <summary>
    ''' ODP.NET's OracleConnection is IDisposable; this class has no Dispose, so it cannot be used
    ''' in a Using block.
    ''' </summary>
    Public Class OracleConnection

        Friend ReadOnly mcnnNpgsql As New NpgsqlConnection

        Public Property ConnectionString() As String
            Get
                Return mcnnNpgsql.ConnectionString
            End Get
            Set(ByVal value As String)
                mcnnNpgsql.ConnectionString = value
            End Set
        End Property

        Public ReadOnly Property State() As ConnectionState
            Get
                Return mcnnNpgsql.State
            End Get
        End Property

        Public Sub Open()
            mcnnNpgsql.Open()
        End Sub

        Public Sub Close()
            mcnnNpgsql.Close()
        End Sub

        Public Function BeginTransaction() As OracleTransaction
            Return New OracleTransaction(mcnnNpgsql.BeginTransaction())
        End Function

    End Class

    Public Class OracleTransaction

        Private ReadOnly mtrnNpgsql As NpgsqlTransaction

        Friend Sub New(ByVal trn As NpgsqlTransaction)
            mtrnNpgsql = trn
        End Sub

        Public Sub Commit()
            mtrnNpgsql.Commit()
        End Sub

        Public Sub Rollback()
            mtrnNpgsql.Rollback()
        End Sub

    End Class

End Namespace
