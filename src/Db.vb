Imports System.Configuration
Imports System.IO
Imports Npgsql

''' <summary>
''' The program's one data class, against PostgreSQL through Npgsql. Its members are Shared, so the
''' screens reach them as Db.X(...) and late-bound through an instance handed to them.
''' </summary>
Public Class Db
    Implements IDisposable

    Public Shared ReadOnly Property ConnectionString As String
        Get
            Return ConfigurationManager.ConnectionStrings("Evvaren").ConnectionString
        End Get
    End Property

    ''' <summary>Creates the tables the screens use, from schema.sql beside the program.</summary>
    Public Shared Sub ApplySchema()
        Using conn = OpenConnection(), cmd As New NpgsqlCommand(File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "schema.sql")), conn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>An open connection.</summary>
    Public Shared Function OpenConnection() As NpgsqlConnection
        Dim conn As New NpgsqlConnection(ConnectionString)
        conn.Open()
        Return conn
    End Function

    Private Shared Function Scalar(ByVal sql As String) As Object
        Using conn = OpenConnection(), cmd As New NpgsqlCommand(sql, conn)
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>The rows a query returns.</summary>
    Public Shared Function CountRows(ByVal sql As String) As Integer
        Using conn = OpenConnection(), cmd As New NpgsqlCommand(sql, conn), rd = cmd.ExecuteReader()
            Dim n = 0
            While rd.Read()
                n += 1
            End While
            Return n
        End Using
    End Function

    ''' <summary>A scalar integer; 0 when the query gives none.</summary>
    Public Shared Function ReadInteger(ByVal sql As String) As Integer
        Dim v = Scalar(sql)
        Return If(v Is Nothing OrElse IsDBNull(v), 0, CInt(v))
    End Function

    ''' <summary>A scalar text; empty when the query gives none.</summary>
    Public Shared Function ReadText(ByVal sql As String) As String
        Dim v = Scalar(sql)
        Return If(v Is Nothing OrElse IsDBNull(v), "", v.ToString())
    End Function

    ''' <summary>The value of SELECT expression.</summary>
    Public Shared Function SelectValue(ByVal expression As String) As Object
        Return Scalar("SELECT " & expression)
    End Function

    ''' <summary>Executes a statement; the rows it touched.</summary>
    Public Shared Function Execute(ByVal sql As String) As Integer
        Using conn = OpenConnection(), cmd As New NpgsqlCommand(sql, conn)
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    ' The helper set's connections (MainWindow.ScreenHelpers.Connections): Pool.Clear() drops the
    ' pooled connections, so the next read opens a fresh one; Release() does the same when a screen
    ' closes.
    Public ReadOnly Property Pool As Db
        Get
            Return Me
        End Get
    End Property

    Public Sub Clear()
        NpgsqlConnection.ClearAllPools()
    End Sub

    Public Sub Release()
        Clear()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub

    ' MemberRoomForm's members.

    ' MemberRoomForm's own connection: By36 closes it (CloseRoomConnection) when open, then opens it
    ' again (RoomData.OpenRoomConnection()).
    Public Shared ReadOnly RoomConnection As New NpgsqlConnection(ConnectionString)

    Public Shared Sub CloseRoomConnection()
        RoomConnection.Close()
    End Sub

    Public ReadOnly Property RoomData As Db
        Get
            Return Me
        End Get
    End Property

    Public Sub OpenRoomConnection()
        RoomConnection.Open()
    End Sub

    ''' <summary>Inserts a member into TBRM from the value list MemberRoomForm.SaveMember builds, in its order; the rows saved.</summary>
    Public Shared Function InsertMember(ByVal values As String) As Integer
        Return Execute("INSERT INTO TBRM (NO_KTP, NO_SIMPEL, NO_AKUN, NO_HP, NO_AGEN, NO_KASIR, EMAIL, PIN_EACCOUNT_EWALLET, NO_PWD, SISA_MAX_TRX, NO_VERTUAL, NO_PIN, NO_PRODUK, SALDO, TTL_TRX_DAY, TTL_TRX_DAY_UN, CURRENCY_NAME, KURS_BELI, KURS_JUAL, COMMISION, COMISION_UN, SLD_DEPOSIT, NO_REF, KASIR_ID, MIN_TRX_TANPA_PIN, MAX_TRX_TANPA_PIN, MIN_TRX_NON_TUNAI, BI_PPN, VOUCHER, SALDO_TTR_RPH, DETIL_COMMISSION, RM_NAME) VALUES (" & values & ")")
    End Function

    ''' <summary>
    ''' Fills ds on the open RoomConnection with the nine result sets By36 reads (tables 0 to 8, the first named
    ''' CHANGE), each the rows of the statement.
    ''' </summary>
    Public Shared Sub DOTRANSA(ByVal ds As DataSet, ByVal sql As String)
        Using da As New NpgsqlDataAdapter(String.Join(";", Enumerable.Repeat(sql, 9)), RoomConnection)
            da.Fill(ds, "CHANGE")
        End Using
    End Sub

    ' TransactionForm's members.

    ''' <summary>The highest value of the table's first column; 0 when it has no rows.</summary>
    Public Shared Function MaxValue(ByVal table As String) As Integer
        Dim first = M1.Execute("SELECT * FROM " & table & " LIMIT 0").Columns(0).ColumnName
        Return ReadInteger("SELECT MAX(" & first & ") FROM " & table)
    End Function

    Public Shared Function GetTable(ByVal sql As String) As DataTable
        Return M1.Execute(sql)
    End Function

    ''' <summary>Executes a statement, the values given after it bound in order to @p0, @p1, and so on; the rows it touched.</summary>
    Public Shared Function dabekData(ByVal sql As String, ByVal ParamArray values() As Object) As Integer
        Using conn = OpenConnection(), cmd As New NpgsqlCommand(sql, conn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("p" & i, values(i))
            Next
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Public Shared Function dabekJurnal(ByVal sql As String) As Integer
        Return Execute(sql)
    End Function

    ''' <summary>Fills a combo box with a table's value and display columns, the given value selected.</summary>
    Public Shared Sub LoadComboBox(ByVal cmb As ComboBox, ByVal table As String, ByVal valueMember As String, ByVal displayMember As String, ByVal selected As Object)
        cmb.DataSource = Nothing
        cmb.ValueMember = valueMember
        cmb.DisplayMember = displayMember
        cmb.DataSource = M1.Execute("SELECT " & valueMember & ", " & displayMember & " FROM " & table & " ORDER BY " & displayMember)
        cmb.SelectedValue = CInt(selected)
    End Sub

    ''' <summary>The history keeps the last input transaction: the old entry goes, the new one is written.</summary>
    Public Shared Sub DeleteHistoryInputTransaction()
        Execute("DELETE FROM tblhistory")
    End Sub

    Public Shared Sub updateHistoryTransaksi(ByVal text As String)
        Using conn = OpenConnection(), cmd As New NpgsqlCommand("INSERT INTO tblhistory(keterangan) VALUES (@k)", conn)
            cmd.Parameters.AddWithValue("k", text)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Each statement commits on its own; ending (or rolling back) the session drops the pooled connections.</summary>
    Public Shared Sub EndTransactions()
        NpgsqlConnection.ClearAllPools()
    End Sub

    Public Shared Sub ROLLBACK()
        NpgsqlConnection.ClearAllPools()
    End Sub

    ''' <summary>A setting's value by its name.</summary>
    Public Shared Function GetValue(ByVal name As String) As String
        Using conn = OpenConnection(), cmd As New NpgsqlCommand("SELECT nilai FROM tblsetting WHERE nama = @n", conn)
            cmd.Parameters.AddWithValue("n", name)
            Return Convert.ToString(cmd.ExecuteScalar())
        End Using
    End Function

    ''' <summary>A typed date as dd/MM/yyyy; text that is no date is given back as it is.</summary>
    Public Shared Function FormatDate(ByVal text As String) As String
        Dim d As Date
        If Date.TryParse(text, d) Then Return d.ToString("dd/MM/yyyy")
        Return text
    End Function

    ''' <summary>Adds a row with the fields' title, number and code in the given columns; nothing when no fields were entered.</summary>
    Public Shared Sub Add(ByVal fields As Object(), ByVal table As String, ByVal titleColumn As String, ByVal idColumn As String, ByVal codeColumn As String)
        If fields Is Nothing Then Exit Sub
        Using conn = OpenConnection(), cmd As New NpgsqlCommand("INSERT INTO " & table & "(" & titleColumn & ", " & idColumn & ", " & codeColumn & ") VALUES (@t, @i, @c)", conn)
            cmd.Parameters.AddWithValue("t", fields(0)) : cmd.Parameters.AddWithValue("i", fields(1)) : cmd.Parameters.AddWithValue("c", fields(2))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

End Class

''' <summary>The expense list's data calls (TransactionForm.Expenses.vb).</summary>
Public Module M1

    Public Function Execute(ByVal sql As String) As DataTable
        Dim dt As New DataTable()
        Using conn = Db.OpenConnection(), da As New NpgsqlDataAdapter(sql, conn)
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ''' <summary>A typed date as dd/MMM/yyyy; text that is no date is given back as it is.</summary>
    Public Function AStart_Date(ByVal text As String) As String
        Dim d As Date
        If Date.TryParse(text, d) Then Return d.ToString("dd/MMM/yyyy")
        Return text
    End Function

End Module
