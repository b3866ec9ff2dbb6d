Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' The accounts table (App_Data/schema.sql) in the PostgreSQL database that the connection
    ''' string FAInterface in Web.config names.
    ''' </summary>
    Public Class FAInterfaceBLL

        ''' <summary>A command on a newly opened connection, which the caller closes.</summary>
        Private Function CreateCommand(ByVal sql As String) As NpgsqlCommand
            Dim connection As New NpgsqlConnection(ConfigurationManager.ConnectionStrings("FAInterface").ConnectionString)
            connection.Open()
            Return New NpgsqlCommand(sql, connection)
        End Function

        ''' <summary>
        ''' Every account, or those whose name contains strKeywd in any letter case, in code order.
        ''' </summary>
        Public Function GetAccountsDetials(ByVal strKeywd As String) As DataTable
            Dim command As NpgsqlCommand = CreateCommand(
                "SELECT nacc_code AS ""NACC_CODE"", cacc_desc AS ""CACC_DESC"", status FROM fa_accounts " &
                "WHERE strpos(lower(cacc_desc), lower(@keyword)) > 0 ORDER BY nacc_code")
            command.Parameters.AddWithValue("keyword", If(strKeywd, ""))
            Dim dtblAccounts As New DataTable
            Using command.Connection
                dtblAccounts.Load(command.ExecuteReader())
            End Using
            Return dtblAccounts
        End Function

        ''' <summary>
        ''' True when an account other than dto.AccountCode has the same name in any letter case.
        ''' </summary>
        Public Function CheckAccountExistance(ByVal dto As FAAccountMapDto) As Boolean
            Dim command As NpgsqlCommand = CreateCommand(
                "SELECT count(*) FROM fa_accounts WHERE lower(cacc_desc) = lower(@name) AND nacc_code <> @code")
            command.Parameters.AddWithValue("name", dto.AccountName)
            command.Parameters.AddWithValue("code", dto.AccountCode)
            Using command.Connection
                Return CLng(command.ExecuteScalar()) > 0
            End Using
        End Function

        ''' <summary>
        ''' Adds an ACTIVE account when no code is set, else renames that account. True when a row
        ''' was written.
        ''' </summary>
        Public Function SaveAccountInfo(ByVal dto As FAAccountMapDto) As Boolean
            Dim command As NpgsqlCommand = CreateCommand(If(dto.AccountCode = 0,
                "INSERT INTO fa_accounts (cacc_desc) VALUES (@name)",
                "UPDATE fa_accounts SET cacc_desc = @name WHERE nacc_code = @code"))
            command.Parameters.AddWithValue("name", dto.AccountName)
            command.Parameters.AddWithValue("code", dto.AccountCode)
            Using command.Connection
                Return command.ExecuteNonQuery() > 0
            End Using
        End Function

        ''' <summary>
        ''' Turns the account ACTIVE when it is INACTIVE and INACTIVE otherwise. True when a row changed.
        ''' </summary>
        Public Function DeleteAccount(ByVal dto As FAAccountMapDto) As Boolean
            Dim command As NpgsqlCommand = CreateCommand(
                "UPDATE fa_accounts SET status = CASE WHEN status = 'ACTIVE' THEN 'INACTIVE' ELSE 'ACTIVE' END " &
                "WHERE nacc_code = @code")
            command.Parameters.AddWithValue("code", dto.AccountCode)
            Using command.Connection
                Return command.ExecuteNonQuery() > 0
            End Using
        End Function

    End Class

End Namespace
