Partial Public Class TransactionForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set to 1 by SaveTransaction once a row has been written, after UpdateBahan and before
    ''' And_Depan run.
    ''' </summary>
    Private inputState As Integer
    ''' <summary>
    ''' SaveTransaction overwrites its Status from the status combo before binding it, so the field
    ''' keeps the last saved status between calls.
    ''' </summary>
    Private transaksi As TransactionForm.TransactionInfo

    ''' <summary>
    ''' Checks the price box first, then the note number, against values from Eb30.d3Y5. The first
    ''' failing check shows one critical message, focuses that box and stops. Otherwise the form's
    ''' fields are bound as parameters on a new Npgsql command and the command is run. A positive
    ''' affected-row count triggers the stock and follow-up updates. The form is cleared and
    ''' reloaded whether or not a row was written.
    ''' </summary>
    Private Sub SaveTransaction()
        If txt_price.Text = Eb30.d3Y5(Nothing, 439019159, 8, 6) Then
            MsgBox(Eb30.d3Y5(Nothing, 439082233, 13, 3), MsgBoxStyle.Critical, Eb30.d3Y5(Nothing, 439082205, 2, 8))
            txt_price.Focus()
        ElseIf txt_nota.Text = Eb30.d3Y5(Nothing, 439019154, 13, 3) Then
            MsgBox(Eb30.d3Y5(Nothing, 439082021, 12, 6), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly, Eb30.d3Y5(Nothing, 439081998, 0, 8))
            txt_nota.Focus()
        Else
            ' These parses sit before the Try, so date text the current culture cannot read raises
            ' InvalidCastException out of SaveTransaction instead of reaching the Catch below.
            Dim Date1 As String = CType(dtp_buy.Text, Date).ToString(Eb30.d3Y5(Nothing, 439082090, 9, 0))
            Dim Date2 As String = CType(dtp_duedate.Text, Date).ToString(Eb30.d3Y5(Nothing, 439082082, 10, 8))
            Dim time As String = Eb30.d3Y5(Nothing, 439082084, 11, 3)

            Dim cmd As Object
            Try
                cmd = New Npgsql.NpgsqlCommand()


                ' Indexes 0 to 5 each pick a different status and write it back into the combo's
                ' text, so the box shows what is bound. With no selection (-1) or any other index,
                ' no status parameter is added and transaksi.Status keeps its old value.
                If Me.CmbBox_Status.SelectedIndex = 0 Then
                    Me.transaksi.Status = Eb30.d3Y5(Nothing, 439082153, 11, 7)
                    Me.CmbBox_Status.Text = Me.transaksi.Status
                    cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439082306, 1, 4), Me.transaksi.Status)
                ElseIf Me.CmbBox_Status.SelectedIndex = 1 Then
                    Me.transaksi.Status = Eb30.d3Y5(Nothing, 439082170, 14, 7)
                    Me.CmbBox_Status.Text = Me.transaksi.Status
                    cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439082305, 6, 7), Me.transaksi.Status)
                ElseIf Me.CmbBox_Status.SelectedIndex = 2 Then
                    Me.transaksi.Status = Eb30.d3Y5(Nothing, 439018315, 12, 6)
                    Me.CmbBox_Status.Text = Me.transaksi.Status
                    cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439082304, 0, 6), Me.transaksi.Status)
                ElseIf Me.CmbBox_Status.SelectedIndex = 3 Then
                    Me.transaksi.Status = Eb30.d3Y5(Nothing, 439082124, 14, 7)
                    Me.CmbBox_Status.Text = Me.transaksi.Status
                    cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439082308, 1, 2), Me.transaksi.Status)
                ElseIf Me.CmbBox_Status.SelectedIndex = 4 Then
                    Me.transaksi.Status = Eb30.d3Y5(Nothing, 439082136, 11, 2)
                    Me.CmbBox_Status.Text = Me.transaksi.Status
                    cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439082310, 1, 0), Me.transaksi.Status)
                ElseIf Me.CmbBox_Status.SelectedIndex = 5 Then
                    Me.transaksi.Status = Eb30.d3Y5(Nothing, 439082221, 13, 2)
                    Me.CmbBox_Status.Text = Me.transaksi.Status
                    cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439082318, 9, 8), Me.transaksi.Status)
                End If

                cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439082326, 14, 3), Date1)
                ' Val reads only a leading number and never throws: Val("12abc") is 12 and Val("")
                ' is 0, so non-numeric ids, codes and quantities are bound as 0. It always takes a
                ' period as the decimal point, so "1500.50" gives 1500.5 in any culture.
                cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439081645, 9, 7), Val(txt_id.Text))
                cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439081641, 10, 6), txt_custname.Text)
                cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439081634, 11, 6), Val(txt_nama_barang.Text))
                cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439081658, 5, 3), txt_nama.Text)
                cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439081658, 8, 4), Val(txt_price.Text))
                cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439081610, 0, 5), Val(txt_nota.Text))
                cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439081601, 6, 5), Val(txt_qty.Text))
                cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439081629, 11, 4), Date2)
                cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439081705, 5, 3), mkt_duaduit.Text)
                cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439081698, 6, 2), txt_remark.Text)
                cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439081696, 9, 6), Me.Text)
                cmd.Parameters.Add(Eb30.d3Y5(Nothing, 439081718, 4, 0), txt_info.Text)

                ' ExecuteNonQuery returns the affected-row count. Zero skips the stock update and
                ' the success message, though the form is still cleared below.
                If cmd.ExecuteNonQuery() > 0 Then
                    Inventaris.InputX()
                    ' Reads, by late binding, the Inventaris property whose name comes from
                    ' Eb30.d3Y5, passing one argument. Val turns the result into a number, 0 if it
                    ' is not numeric.
                    txt_sisa.Text = Val(CallByName(Inventaris, Eb30.d3Y5(Nothing, 438988591, 6, 8), CallType.Get, Eb30.d3Y5(Nothing, 439081691, 7, 5)))
                    UpdateBahan()
                    Me.inputState = 1
                    And_Depan()
                    MsgBox(Eb30.d3Y5(Nothing, 439081525, 3, 8), MsgBoxStyle.Information, Eb30.d3Y5(Nothing, 439081490, 3, 8))
                End If

                ' Runs on both the written and zero-row paths: the input is cleared first, then
                ' the lists and Inventaris are reloaded.
                ClearForm()
                RefreshPenjualan()
                Show_Item_Brng()
                ShowCustomerData()
                Inventaris.refreshh()
            Catch ex As Exception
                MsgBox(ex.Message)
                Inventaris.refreshh()
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Builds the customer grid's columns on first use and fills the grid when it is empty. It then
    ''' filters by the trimmed name wrapped in two Eb30.d3Y5 pieces, or by a fixed value when the
    ''' name is blank. A selected row fills the id and name boxes and hides the grid; with no
    ''' selection the grid is shown and the name box regains focus.
    ''' </summary>
    Private Sub dgv_cust_CellDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If dgv_cust.ColumnCount = 0 Then
            SetupCustomerGrid()
        End If

        If dgv_cust.Rows.Count = 0 Then
            FilterCustomer(Eb30.d3Y5(Nothing, 439019159, 5, 6))
        End If

        If Not txt_custname.Text.Trim = Eb30.d3Y5(Nothing, 439019154, 4, 3) Then
            FilterCustomer(Eb30.d3Y5(Nothing, 439082688, 12, 0) + txt_custname.Text.Trim + Eb30.d3Y5(Nothing, 439082528, 3, 7))
        Else
            FilterCustomer(Eb30.d3Y5(Nothing, 439019161, 5, 8))
        End If

        If dgv_cust.SelectedRows.Count = 0 Then
            dgv_cust.Visible = True
            txt_custname.Focus()
        Else
            ' Cell 0 passes through Val, so "17" stays "17" and a non-numeric cell gives "0".
            txt_id.Text = Val(dgv_cust.SelectedRows(0).Cells(0).Value())
            txt_custname.Text = dgv_cust.SelectedRows(0).Cells(1).Value()
            ShowCustomerData()
            dgv_cust.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Follows the customer handler but has no name-filter step. ID_Barang builds the columns,
    ''' ku_Dusin fills an empty grid, and a selected row fills txt_nama_barang with Val of cell 0
    ''' and txt_nama with cell 1.
    ''' </summary>
    Private Sub dgv_barang_CellDoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If dgv_barang.ColumnCount = 0 Then
            ID_Barang()
        End If

        If dgv_barang.Rows.Count = 0 Then
            ku_Dusin(Eb30.d3Y5(Nothing, 439019155, 1, 2))
        End If

        If dgv_barang.SelectedRows.Count = 0 Then
            dgv_barang.Visible = True
            txt_nama.Focus()
        Else
            txt_nama_barang.Text = Val(dgv_barang.SelectedRows(0).Cells(0).Value())
            txt_nama.Text = dgv_barang.SelectedRows(0).Cells(1).Value()
            Show_Item_Brng()
            dgv_barang.Visible = False
        End If
    End Sub

    Private Sub txt_nama_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
    End Sub

    Private Sub txt_nama_KeyUp(ByVal sender As Object, ByVal e As KeyEventArgs)

        ' Typing filters only a grid that already has rows. While the grid is empty, including
        ' after a filter matched nothing, key-ups return here.
        If dgv_barang.RowCount = 0 Then
            Return
        End If

        ' A blank box leaves the current filter in place. Otherwise the trimmed text is wrapped
        ' between two Eb30.d3Y5 pieces and passed to ku_Dusin.
        If Not txt_nama.Text.Trim = Eb30.d3Y5(Nothing, 439019157, 14, 4) Then
            ku_Dusin(Eb30.d3Y5(Nothing, 439081580, 13, 1) + txt_nama.Text.Trim + Eb30.d3Y5(Nothing, 439082534, 10, 1))
        End If

        dgv_barang.Visible = True
    End Sub

End Class
