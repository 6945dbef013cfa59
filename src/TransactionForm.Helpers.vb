Imports Npgsql

Partial Public Class TransactionForm

    ''' <summary>The transaction's type (TransactionType) and status, as read and set by Aa0o, BuildJournalLines and SaveTransaction.</summary>
    Friend Structure TransactionInfo
        ''' <summary>
        ''' Aa0o fills this from the loaded row and matches it against six values to pick
        ''' cmbTransactionType's index; BuildJournalLines writes it into every line it builds.
        ''' </summary>
        Friend TransactionType As String
        Friend Status As String
    End Structure

    ''' <summary>The account dialog (F3 and F1 in the search boxes).</summary>
    Private accountDialog As New AkunDialog()
    ''' <summary>The stock the sale reads; refreshh reloads the item list.</summary>
    Private Inventaris As Object = New Stok(Me)

    Friend Class AkunDialog
        Inherits Form
        Public LoadAkun As Object
        Friend InputcomboboxAkun As New ComboBox With {.Location = New Point(10, 10), .Size = New Size(260, 22), .DropDownStyle = ComboBoxStyle.DropDownList}

        Public Sub New()
            Text = "Akun" : ClientSize = New Size(280, 45) : Controls.Add(InputcomboboxAkun)
        End Sub

        ''' <summary>
        ''' Setting DataSource to Nothing drops the bound items, so the list stays empty until
        ''' ModifyDataAkunt binds it again.
        ''' </summary>
        Public Sub ClearInput()
            InputcomboboxAkun.DataSource = Nothing
        End Sub

        ''' <summary>Shows the accounts with the given one selected.</summary>
        Public Sub ModifyDataAkunt(ByVal id As Integer)
            Db.LoadComboBox(InputcomboboxAkun, "Akun", "kode_akun", "nama_akun", id)
        End Sub
    End Class

    ''' <summary>
    ''' refreshh calls back into the owning form's ku_Dusin with no filter, so dgv_barang lists
    ''' every item by name.
    ''' </summary>
    Friend Class Stok
        Private ReadOnly f As TransactionForm
        Public Sub New(ByVal f As TransactionForm)
            Me.f = f
        End Sub
        Public Sub refreshh()
            f.ku_Dusin("")
        End Sub
    End Class

    ''' <summary>A module of ÁrvoreDoPrograma, entered through a small dialog: F3 in the module grid adds one, F1 edits the selected one.</summary>
    Friend Class ModuleRecord
        ''' <summary>The module's title, number and code, as the dialog last confirmed them (or Find read them).</summary>
        Public Values As Object
        Private Dialog As Form
        Private Editing As Boolean

        ''' <summary>
        ''' Clears Editing so a later Find only reads, then asks with three blank boxes.
        ''' </summary>
        Public Sub AddNew()
            Editing = False
            Ask({"", "", ""})
        End Sub

        ''' <summary>
        ''' Sets only the flag; nothing is shown until the next Find, which opens the dialog on the
        ''' row it reads.
        ''' </summary>
        Public Sub Edit()
            Editing = True
        End Sub

        ''' <summary>Reads the module; in Edit mode the user changes it in the dialog and it is saved.</summary>
        Public Sub Find(ByVal id As Integer)
            ' With no matching IDNIVEL row it returns at once and Values keeps what it held
            ' before.
            Using conn = Db.OpenConnection(), cmd As New NpgsqlCommand("SELECT TITULO_MODULO, IDMOD, CÓDIGO FROM ÁrvoreDoPrograma WHERE IDNIVEL = @id", conn)
                cmd.Parameters.AddWithValue("id", id)
                Using rd = cmd.ExecuteReader()
                    If Not rd.Read() Then Exit Sub
                    Values = New Object() {rd(0), rd(1), rd(2)}
                End Using
                ' Saves only in Edit mode and after OK. The same command is reused, so @id stays
                ' bound and the three new parameters are added beside it.
                If Not Editing OrElse Not Ask(Values) Then Exit Sub
                cmd.CommandText = "UPDATE ÁrvoreDoPrograma SET TITULO_MODULO = @t, IDMOD = @i, CÓDIGO = @c WHERE IDNIVEL = @id"
                cmd.Parameters.AddWithValue("t", Values(0)) : cmd.Parameters.AddWithValue("i", Values(1)) : cmd.Parameters.AddWithValue("c", Values(2))
                cmd.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>The confirmed values for Database.Add; Nothing when the dialog was closed without OK.</summary>
        Public ReadOnly Property Fields As Object()
            Get
                ' Ask leaves Values unchanged when cancelled, so this returns the earlier values;
                ' it is Nothing only while no Ask or Find has set them.
                Return TryCast(Values, Object())
            End Get
        End Property

        ''' <summary>
        ''' Builds a fresh dialog each call with three labelled boxes 26 pixels apart, filled from
        ''' v; Convert.ToString turns Nothing into an empty box. Closing any way but OK returns
        ''' False and leaves Values alone.
        ''' </summary>
        Private Function Ask(ByVal v As Object()) As Boolean
            Dialog = New Form With {.Text = "Módulo", .ClientSize = New Size(290, 112), .FormBorderStyle = FormBorderStyle.FixedDialog}
            Dim boxes = {New TextBox, New TextBox, New TextBox}
            For i = 0 To 2
                Dialog.Controls.Add(New Label With {.Text = {"Título", "Módulo nº", "Código"}(i), .Location = New Point(10, 13 + i * 26), .Size = New Size(70, 20)})
                boxes(i).SetBounds(85, 10 + i * 26, 195, 22) : boxes(i).Text = Convert.ToString(v(i))
                Dialog.Controls.Add(boxes(i))
            Next
            Dim ok As New Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(205, 86)}
            Dialog.Controls.Add(ok) : Dialog.AcceptButton = ok
            If Dialog.ShowDialog() <> DialogResult.OK Then Return False
            ' The number box goes through Val then CInt, so 12abc is stored as 12 and empty text
            ' as 0.
            Values = New Object() {boxes(0).Text, CInt(Val(boxes(1).Text)), boxes(2).Text}
            Return True
        End Function

        Public Sub Dispose()
            If Dialog IsNot Nothing Then Dialog.Dispose()
        End Sub
    End Class

    ''' <summary>Fills the transaction grid that SetupTransactionGrid lays out.</summary>
    Private Sub LoadTransactions()
        dgvTransactions.Rows.Clear()
        ' The eleven values go into the grid by position, in select order, matching the columns
        ' SetupTransactionGrid lays out.
        For Each r As DataRow In Db.GetTable("SELECT posisi, kode_akun, kode_jurnal, kode_customer, ket, tgl, journal_type, debet, kurs_kredit, kurs, wkt FROM tblBKK ORDER BY posisi").Rows
            dgvTransactions.Rows.Add(r.ItemArray)
        Next
    End Sub

    ''' <summary>Keeps the saved voucher number for BuildJournalLines.</summary>
    Private Sub KeepVoucherNo()
        ' BuildJournalLines exits unless Val of this copy is non-zero, so this must run before
        ' lines are built.
        savedVoucherNo = txtVoucherNo.Text
    End Sub

    Private Sub SetupCustomerGrid()
        dgv_cust.ColumnCount = 2
        dgv_cust.Columns(1).Width = 300
    End Sub

    ''' <summary>
    ''' The clause follows the table name directly, so it must begin with a space, e.g. " WHERE
    ''' id_customer &gt; 5"; an empty string lists every customer.
    ''' </summary>
    Private Sub FilterCustomer(ByVal whereClause As String)
        Fill(dgv_cust, "SELECT id_customer, nama_customer FROM tblcustomer" & whereClause & " ORDER BY nama_customer")
    End Sub

    Private Sub ID_Barang()
        dgv_barang.ColumnCount = 2
        dgv_barang.Columns(1).Width = 300
    End Sub

    Friend Sub ku_Dusin(ByVal whereClause As String)
        Fill(dgv_barang, "SELECT id_barang, nama_barang FROM tblbarang" & whereClause & " ORDER BY nama_barang")
    End Sub

    ''' <summary>
    ''' Both callers select two columns, so a grid with none is given two before rows are added by
    ''' position.
    ''' </summary>
    Private Sub Fill(ByVal g As DataGridView, ByVal sql As String)
        If g.ColumnCount = 0 Then g.ColumnCount = 2
        g.Rows.Clear()
        For Each r As DataRow In Db.GetTable(sql).Rows
            g.Rows.Add(r.ItemArray)
        Next
    End Sub

    Private Sub ShowCustomerData()
        ' Lookup casts the Val result with CInt, which rounds halves to even, so 2.5 becomes 2.
        txt_info.Text = Lookup("SELECT alamat FROM tblcustomer WHERE id_customer = @id", Val(txt_id.Text))
    End Sub

    Private Sub Show_Item_Brng()
        txt_price.Text = Lookup("SELECT harga FROM tblbarang WHERE id_barang = @id", Val(txt_nama_barang.Text))
        txt_sisa.Text = Lookup("SELECT stok FROM tblbarang WHERE id_barang = @id", Val(txt_nama_barang.Text))
    End Sub

    Private Shared Function Lookup(ByVal sql As String, ByVal id As Double) As String
        Using conn = Db.OpenConnection(), cmd As New NpgsqlCommand(sql, conn)
            cmd.Parameters.AddWithValue("id", CInt(id))
            ' ExecuteScalar gives Nothing when no row matches and DBNull for a null column;
            ' Convert.ToString turns both into an empty string.
            Return Convert.ToString(cmd.ExecuteScalar())
        End Using
    End Function

    ''' <summary>Takes the sold quantity off the item's stock.</summary>
    Private Sub UpdateBahan()
        ' The database subtracts from the stored stok, not from the figure shown in txt_sisa.
        Using conn = Db.OpenConnection(), cmd As New NpgsqlCommand("UPDATE tblbarang SET stok = stok - @qty WHERE id_barang = @id", conn)
            cmd.Parameters.AddWithValue("qty", Val(txt_qty.Text))
            cmd.Parameters.AddWithValue("id", CInt(Val(txt_nama_barang.Text)))
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>Back to the front of the sale: the customer field.</summary>
    Private Sub And_Depan()
        txt_custname.Focus()
    End Sub

    Private Sub ClearForm()
        For Each t In {txt_price, txt_nota, txt_id, txt_custname, txt_nama_barang, txt_nama, txt_qty, txt_remark, txt_info, txt_sisa}
            t.Clear()
        Next
    End Sub

    Private Sub RefreshPenjualan()
        FilterCustomer("")
    End Sub

End Class

''' <summary>The expense table and its columns (TransactionForm.Expenses.vb's LoadExpenseList).</summary>
Friend Module ExpenseColumns
    ''' <summary>
    ''' EqualTo carries spaces on both sides, so a column name, EqualTo and a value join into a
    ''' comparison.
    ''' </summary>
    Friend Const DtExpMaster = "ExpMaster", EqualTo = " = "
    Friend Const DtExpMasterUid = "exp_uid", DtExpMasterDate = "exp_date", DtExpMasterVCNo = "exp_vcno", DtExpMasterVCType = "exp_vctype", DtExpMasterLedUid = "exp_leduid"
    Friend Const DtExpMasterGross = "exp_gross", DtExpMasterNet = "exp_net", DtExpMasterSalUid = "exp_saluid", DtExpMasterPacking = "exp_packing", DtExpMasterSerVatTax = "exp_servattax"
    Friend Const DtExpMasterVatTax = "exp_vattax", DtExpMasterVatRateType = "exp_vatratetype", DtExpMasterDiscount = "exp_discount", DtExpMasterAddLess = "exp_addless"
    Friend Const DtExpMasterTruNo = "exp_truno", DtExpMasterTruDate = "exp_trudate", DtExpMasterTruTime = "exp_trutime", DtExpMasterCurUid = "exp_curuid", DtExpMasterMasterAc = "exp_masterac"
End Module
