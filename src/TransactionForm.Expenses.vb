Imports System.ComponentModel
Partial Public Class TransactionForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Lists expense master rows dated after the from-date box in dgvExpenses, then refreshes the
    ''' totals. Dt is read by column position, so the select list and the cell mapping below must
    ''' change together.
    ''' </summary>
    Private Sub LoadExpenseList()
        Dim Dt As DataTable
        ' CDate parses the from-date box before the Try, so text that is not a date throws out of
        ' the method. The comparison is strictly greater, so rows on the from-date itself are left
        ' out. Positions read below: 0 the uid, 1 the date text, 5 and 6 gross and net, 11 the
        ' rate type, 15 the truck date.
        Dt = M1.Execute("select " + DtExpMasterUid + ",convert(Varchar," + DtExpMasterDate + ",106) as Date ," + DtExpMasterVCNo + "," + DtExpMasterVCType + "," + DtExpMasterLedUid + "," +
                   DtExpMasterGross + "," + DtExpMasterNet + "," + DtExpMasterSalUid + "," + DtExpMasterPacking + "," + DtExpMasterSerVatTax + "," + DtExpMasterVatTax + "," +
                   DtExpMasterVatRateType + "," + DtExpMasterDiscount + "," + DtExpMasterAddLess + "," + DtExpMasterTruNo + "," + DtExpMasterTruDate + "," +
                   DtExpMasterTruTime + " from " + DtExpMaster + " where " + DtExpMasterDate + " >'" + CDate(txtExpenseFromDate.Text).ToString("MM/dd/yyyy") + "' " +
                   "and " + DtExpMasterCurUid & EqualTo & Text + " order by " + DtExpMasterMasterAc)
        ' Emptied first so the row added on loop step j is grid row j, which the With block
        ' indexes.
        dgvExpenses.Rows.Clear()
        Try
            If Dt.Rows.Count > 0 Then
                For j As Integer = 0 To Dt.Rows.Count - 1
                    dgvExpenses.Rows.Add()
                    With dgvExpenses.Rows(j)
                        .Cells(0).Value = Dt.Rows(j).Item(0).ToString
                        .Cells(1).Value = Format(Dt.Rows(j).Item(1), "dd/MMM/yyyy")
                        .Cells(2).Value = Dt.Rows(j).Item(2).ToString
                        .Cells(3).Value = Dt.Rows(j).Item(3).ToString
                        .Cells(4).Value = Dt.Rows(j).Item(4).ToString
                        ' Val keeps the leading number and gives 0 for empty or non-numeric text,
                        ' so 1234.5 shows as 1234.50 and a null as 0.00; UpdateTotals sums these
                        ' cells.
                        .Cells(5).Value = Format(Val(Dt.Rows(j).Item(5).ToString), "0.00")
                        .Cells(6).Value = Format(Val(Dt.Rows(j).Item(6).ToString), "0.00")
                        .Cells(7).Value = Format(Val(Dt.Rows(j).Item(7).ToString), "0.00")
                        .Cells(8).Value = Dt.Rows(j).Item(8).ToString
                        .Cells(9).Value = Dt.Rows(j).Item(9).ToString
                        ' Item 11 is the rate type: D puts fixed text in cell 10, any other value
                        ' puts item 15, the truck date.
                        If Dt.Rows(j).Item(11).ToString = "D" Then
                            .Cells(10).Value = "Dissapear"
                        Else
                            .Cells(10).Value = Format(Dt.Rows(j).Item(15), "dd/MMM/yyyy")
                        End If
                    End With
                Next
            End If
            Dt.Dispose()
        Catch Ex As Exception
            MsgBox(Ex.Message, MsgBoxStyle.Information, "Expenses")
        End Try
        ' Outside the Try, so the totals match whatever rows the grid holds, including the rows
        ' added before a failure.
        UpdateTotals()
        ' With no row selected, Enter, Delete and double-click on the grid do nothing until the
        ' user picks a row.
        dgvExpenses.ClearSelection()
    End Sub
    ''' <summary>
    ''' Each step reads the box back through Val, adds the cell and writes it with two decimals:
    ''' 12.50 and 7.25 in column 5 give 0.00, then 12.50, then 19.75. An empty grid leaves all three
    ''' boxes at 0.00.
    ''' </summary>
    Private Sub UpdateTotals()
        TextBox1.Text = Format(0, "0.00")
        tB2.Text = Format(0, "0.00")
        tb3.Text = Format(0, "0.00")
        For j As Integer = 0 To dgvExpenses.Rows.Count - 1
            TextBox1.Text = Format(Val(TextBox1.Text) + Val(dgvExpenses.Rows(j).Cells(5).Value), "0.00")
            tB2.Text = Format(Val(tB2.Text) + Val(dgvExpenses.Rows(j).Cells(6).Value), "0.00")
            tb3.Text = Format(Val(tb3.Text) + Val(dgvExpenses.Rows(j).Cells(7).Value), "0.00")
        Next
    End Sub
    ''' <summary>
    ''' Enter opens the selected row through Aa0o with column 0 as the id; CInt throws if that cell
    ''' is empty or not numeric. Delete calls DeleteTransaction, which works from dgvTransactions'
    ''' selected row, not this grid's.
    ''' </summary>
    Private Sub ExpenseGrid_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            If dgvExpenses.SelectedRows.Count = 0 Then
                Exit Sub
            End If
            Aa0o(CInt(dgvExpenses.SelectedRows(0).Cells(0).Value))
            ' Marks the key handled so the grid does not also move to the next row.
            e.SuppressKeyPress = True
        ElseIf dgvExpenses.SelectedRows.Count = 0 Then
            Exit Sub
        ElseIf e.KeyCode = Keys.Delete Then
            DeleteTransaction()
        End If
    End Sub
    Private Sub ExpenseGrid_MouseDoubleClick(ByVal sender As Object, ByVal e As MouseEventArgs)
        If dgvExpenses.SelectedRows.Count = 0 Then
            Exit Sub
        End If
        Aa0o(CInt(dgvExpenses.SelectedRows(0).Cells(0).Value))
    End Sub
    Private Sub DateBox_Validating(ByVal sender As Object, ByVal e As CancelEventArgs)
        Date3T.Text = M1.AStart_Date(Date3T.Text)
    End Sub
    Private Sub CloseButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        Me.Close()
    End Sub
    Private Sub DeleteButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        DeleteTransaction()
    End Sub
    Private Sub DatePicker_ValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        ' A disabled box is not fed by the picker; otherwise the picked date is written, then
        ' passed through M1.AStart_Date as in the Date3T handler.
        If txtExpenseFromDate.Enabled = False Then Exit Sub
        txtExpenseFromDate.Text = dcDate.Value.ToString("dd/MMM/yyyy")
        txtExpenseFromDate.Text = M1.AStart_Date(txtExpenseFromDate.Text)
    End Sub
    Private Sub DateBox_MaskInputRejected(ByVal sender As Object, ByVal e As MaskInputRejectedEventArgs)

    End Sub

    Friend NotInheritable Class ControlSet
        Friend Components As System.ComponentModel.IContainer
        Friend Label1 As System.Windows.Forms.Label
        Friend Label2 As System.Windows.Forms.Label
        Friend MaskedTextBox1 As System.Windows.Forms.MaskedTextBox
        Friend TextBox1 As System.Windows.Forms.TextBox
        Friend Label3 As System.Windows.Forms.Label
        Friend ComboBox1 As System.Windows.Forms.ComboBox
        Friend Label4 As System.Windows.Forms.Label
        Friend MaskedTextBox2 As System.Windows.Forms.MaskedTextBox
        Friend Label5 As System.Windows.Forms.Label
        Friend DataGridView1 As System.Windows.Forms.DataGridView
        Friend Button1 As System.Windows.Forms.Button
        Friend TextBox2 As System.Windows.Forms.TextBox
        Friend DataGridView2 As System.Windows.Forms.DataGridView
        Friend TextBox3 As System.Windows.Forms.TextBox
        Friend TextBox4 As System.Windows.Forms.TextBox
        Friend TextBox5 As System.Windows.Forms.TextBox
        Friend Label6 As System.Windows.Forms.Label
        Friend Label7 As System.Windows.Forms.Label
        Friend TextBox6 As System.Windows.Forms.TextBox
        Friend TextBox7 As System.Windows.Forms.TextBox
        Friend Button2 As System.Windows.Forms.Button
        Friend Panel1 As System.Windows.Forms.Panel
        Friend Button3 As System.Windows.Forms.Button
        Friend DateTimePicker1 As System.Windows.Forms.DateTimePicker
        Friend Label8 As System.Windows.Forms.Label
        Friend Caption As String
        Friend Value As Object

        Friend Sub New()
        End Sub
    End Class
End Class
