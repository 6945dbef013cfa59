Partial Public Class TransactionForm
    Inherits Form

    Private ႳႭ As Integer

    Private Sub TampilTotalKredit()
        'jurnal umum kredit
        Dim jurnalUmumKredit As String
        ' The date text is parsed with CDate four times and written as a full date, a year, the
        ' full date again and a two-digit year with month. Text that cannot be read as a date
        ' raises an exception out of this method, since nothing here catches it.
        jurnalUmumKredit = "insert into tbljurnalumum(bulan,year,tgl,kode_jurnal,kode_akun,kode_customer,keterangan,kurs,debet,kredit,no_ref) values (" & "'" & CDate(txtDate.Text).ToString("yyyy-MM-dd") & "'" & "," & "'" & CDate(txtDate.Text).ToString("yyyy") & "'" & "," & "'" & CDate(txtDate.Text).ToString("yyyy-MM-dd") & "'" & "," & "'" & CDate(txtDate.Text).ToString("yyMM") & "','" & Val(Ep1c.Text) & "')"
        Dim status As String = CStr(Ⴍ.dabekJurnal(jurnalUmumKredit))
        ' The sign of the returned value picks the label suffix and Math.Abs shows only its size.
        ' For example, "-1250.5" gives "1,250.50 IN". Text that Val cannot read counts as 0, which
        ' takes the OUT branch and, with this format, shows ".00".
        If Val(status) >= 0 Then
            lblTotalCredit.Visible = True
            lblTotalCredit.Text = "Total Kredit : " & Format(Math.Abs(Val(status)), "###,###,###,###.00") & " OUT"
        Else
            lblTotalCredit.Visible = True
            lblTotalCredit.Text = "Total Kredit : " & Format(Math.Abs(Val(status)), "###,###,###,###.00") & " IN"
        End If
    End Sub

    Private Sub TampilTotalDebet()
        'jurnal umum debet
        Dim jurnalUmumDebet As String
        ' This mirrors the credit total, but the last inserted value comes from txtExerciseId
        ' instead of Ep1c.
        jurnalUmumDebet = "insert into tbljurnalumum(bulan,year,tgl,kode_jurnal,kode_akun,kode_customer,keterangan,kurs,debet,kredit,no_ref) values (" & "'" & CDate(txtDate.Text).ToString("yyyy-MM-dd") & "'" & "," & "'" & CDate(txtDate.Text).ToString("yyyy") & "'" & "," & "'" & CDate(txtDate.Text).ToString("yyyy-MM-dd") & "'" & "," & "'" & CDate(txtDate.Text).ToString("yyMM") & "','" & Val(txtExerciseId.Text) & "')"
        Dim status As String = CStr(Ⴍ.dabekJurnal(jurnalUmumDebet))
        If Val(status) >= 0 Then
            lblTotalDebit.Visible = True
            lblTotalDebit.Text = "Total Debet : " & Format(Math.Abs(Val(status)), "###,###,###,###.00") & " OUT"
        Else
            lblTotalDebit.Visible = True
            lblTotalDebit.Text = "Total Debet : " & Format(Math.Abs(Val(status)), "###,###,###,###.00") & " IN"
        End If
    End Sub

    Private Sub txtDate_Enter(sender As Object, e As EventArgs)
        ' Selecting everything on entry lets a typed date replace the old one instead of being
        ' inserted into it.
        txtDate.SelectAll()
    End Sub

    ''' <summary>
    ''' Both title boxes use the same keys, each with its own grid. Down moves to the grid, F3 opens
    ''' the account dialog empty after refilling its combo, and F1 opens it for the account in the
    ''' selected row. Enter and End are handled whichever control has focus.
    ''' </summary>
    Private Sub FormKeyUp(sender As Object, e As KeyEventArgs)
        If txtModuleTitle.Focused Then
            If e.KeyCode = Keys.Down Then
                dgvModules.Focus()
            End If
            If e.KeyCode = Keys.F3 Then
                accountDialog.LoadAkun = New Object
                accountDialog.ClearInput()
                Ⴍ.LoadComboBox(accountDialog.InputcomboboxAkun, "Akun", "kode_akun", "nama_akun", "0")
                If accountDialog IsNot Nothing Then
                    accountDialog.ShowDialog()
                End If
            End If
            If e.KeyCode = Keys.F1 Then
                If dgvModules.SelectedRows.Count = 0 Then
                    Exit Sub
                End If
                ' The account id is read from the first cell of the selected row. CInt raises an
                ' exception if that cell holds no convertible value.
                Dim getidAkun As Integer = CInt(dgvModules.SelectedRows(0).Cells(0).Value)
                accountDialog.LoadAkun = New Object
                accountDialog.ClearInput()
                accountDialog.ModifyDataAkunt(getidAkun)
                If accountDialog IsNot Nothing Then
                    accountDialog.ShowDialog()
                End If
            End If
        End If
        If txtExerciseTitle.Focused Then
            If e.KeyCode = Keys.Down Then
                dgvExercises.Focus()
            End If
            If e.KeyCode = Keys.F3 Then
                accountDialog.LoadAkun = New Object
                accountDialog.ClearInput()
                Ⴍ.LoadComboBox(accountDialog.InputcomboboxAkun, "Akun", "kode_akun", "nama_akun", "0")
                If accountDialog IsNot Nothing Then
                    accountDialog.ShowDialog()
                End If
            End If
            If e.KeyCode = Keys.F1 Then
                If dgvExercises.SelectedRows.Count = 0 Then
                    Exit Sub
                End If
                Dim getidAkun As Integer = CInt(dgvExercises.SelectedRows(0).Cells(0).Value)
                accountDialog.LoadAkun = New Object
                accountDialog.ClearInput()
                accountDialog.ModifyDataAkunt(getidAkun)
                If accountDialog IsNot Nothing Then
                    accountDialog.ShowDialog()
                End If
            End If
        End If

        If e.KeyCode = Keys.Enter Then
            ' Running on key-up, this turns Enter into Tab, so Enter moves focus to the next
            ' control in tab order.
            SendKeys.Send("{tab}")
        End If

        Select Case e.KeyCode
            Case Keys.End
                ' End skips the remaining fields and puts focus on the save button.
                e.Handled = True
                btnSave.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' This puts the form back into new-entry state. Setting the caption to "SIMPAN" is what makes
    ''' btnSave_Click take the Bg7i path again. Amount boxes go back to "0", the list is reloaded
    ''' and no row stays selected.
    ''' </summary>
    Private Sub ResetInput()
        btnDelete.Visible = False
        btnSave.BackColor = Color.DarkSlateGray
        txtDate.Focus()
        Kf5y7BL.Text = "-"
        txtDebit.Text = "0"
        txtCredit.Text = "0"
        n1K2MgH.Text = "0"
        txtBalance.Text = "0"
        btnSave.Text = "SIMPAN"
        LoadTransactions()
        dgvTransactions.ClearSelection()
        txtDate.Focus()
    End Sub

    Private Sub HitungSaldo()
        ' This skips the update while either box is empty, for example while txtCredit_Enter has
        ' cleared a "0", so the balance keeps its previous value.
        If String.IsNullOrEmpty(txtDebit.Text) OrElse String.IsNullOrEmpty(txtCredit.Text) Then
            Exit Sub
        End If
        ' Debit minus credit, with two decimals. For example, "1500" and "250" give "1250.00", and
        ' "100" and "300" give "-200.00".
        txtBalance.Text = Format(Val(txtDebit.Text) - Val(txtCredit.Text), "0.00")
    End Sub

    Private Sub AngkaKeyPress(sender As Object, e As KeyPressEventArgs)
        ' And binds tighter than Or, so a minus is accepted only while the box has none yet.
        ' Digits and backspace are always accepted, and every other key, including a decimal
        ' point, is dropped.
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or e.KeyChar = "-" And sender.Text.IndexOf("-") = -1)
    End Sub

    Private Sub txtCredit_Enter(sender As Object, e As EventArgs)
        ' Together with txtCredit_Leave, this clears the zero for typing and puts it back if the
        ' box is left empty.
        If txtCredit.Text = "0" Then
            txtCredit.Text = ""
        End If
    End Sub

    Private Sub txtCredit_Leave(sender As Object, e As EventArgs)
        If txtCredit.Text = "" Then
            txtCredit.Text = "0"
        End If
    End Sub

    Private Sub SaldoInput_Changed(sender As Object, e As EventArgs)
        HitungSaldo()
    End Sub

    Private Sub txtExerciseId_KeyUp(sender As Object, e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then
            txtExerciseTitle.Focus()
        End If
    End Sub

    Private Sub cmbTransactionType_SelectionChangeCommitted(sender As Object, e As EventArgs)
        ' Indices 0 and 3 hide the four extra fields. Index 5 and every other index show them.
        If cmbTransactionType.SelectedIndex = 0 Then
            n1K2MgH.Visible = False
            txtArrivalDate.Visible = False
            j9CHp1q.Visible = False
            lblArrivalDate.Visible = False
        ElseIf cmbTransactionType.SelectedIndex = 3 Then
            n1K2MgH.Visible = False
            txtArrivalDate.Visible = False
            j9CHp1q.Visible = False
            lblArrivalDate.Visible = False
        ElseIf cmbTransactionType.SelectedIndex = 5 Then
            n1K2MgH.Visible = True
            txtArrivalDate.Visible = True
            j9CHp1q.Visible = True
            lblArrivalDate.Visible = True
        Else
            n1K2MgH.Visible = True
            txtArrivalDate.Visible = True
            j9CHp1q.Visible = True
            lblArrivalDate.Visible = True
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs)
        ' The button caption chooses the path: only the exact text "SIMPAN" runs Bg7i, and any
        ' other caption runs UpdateTransaksi.
        If btnSave.Text = "SIMPAN" Then
            Bg7i()
        Else
            UpdateTransaksi()
        End If
    End Sub

    Private Sub UpdateTransaksi()
        Dim strDate, strDate2 As String
        If txtDate.Text = "" Then
            MsgBox("Tanggal tidak boleh kosong...", MsgBoxStyle.Critical, "Validasi.")
            txtDate.Focus()
            Exit Sub
        End If
        If txtBalance.Text = "NaN" Then
            MsgBox("Tidak ada saldo...", MsgBoxStyle.Critical, "Validasi.")
            txtBalance.Focus()
            Exit Sub
        End If
        Try
            strDate = CDate(txtDate.Text).ToString("yyyy/MM/dd")
            ' The arrival date is parsed even when that field is hidden. Text that cannot be read
            ' as a date jumps to the catch block, which shows the error and skips ResetInput.
            strDate2 = CDate(txtArrivalDate.Text).ToString("yyyy/MM/dd")
            Dim jenisTransaksi As String
            jenisTransaksi = String.Empty
            ' Indices 2 and 4 both map to "bank_keluar". An index outside 0 to 5 leaves the code
            ' empty. The chosen code is also written back into the combo box text.
            If cmbTransactionType.SelectedIndex = 0 Then
                jenisTransaksi = "kas"
                cmbTransactionType.Text = jenisTransaksi
            ElseIf cmbTransactionType.SelectedIndex = 1 Then
                jenisTransaksi = "bank_masuk"
                cmbTransactionType.Text = jenisTransaksi
            ElseIf cmbTransactionType.SelectedIndex = 2 Then
                jenisTransaksi = "bank_keluar"
                cmbTransactionType.Text = jenisTransaksi
            ElseIf cmbTransactionType.SelectedIndex = 3 Then
                jenisTransaksi = "pemb_pribadi"
                cmbTransactionType.Text = jenisTransaksi
            ElseIf cmbTransactionType.SelectedIndex = 4 Then
                jenisTransaksi = "bank_keluar"
                cmbTransactionType.Text = jenisTransaksi
            ElseIf cmbTransactionType.SelectedIndex = 5 Then
                jenisTransaksi = "jurnal"
                cmbTransactionType.Text = jenisTransaksi
            End If
            Dim Query As String
            Query = "INSERT INTO tblBKK(wkt,kode_jurnal,kode_akun,kode_customer,ket,tgl,tgl_post,journal_type,kurs,debet,kredit,kurs_debet,kurs_kredit,bg,posisi) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14)"
            ' The fifteen arguments follow the order of @p0 to @p14, so the column list and the
            ' argument list must change together. Only a result above zero runs the follow-up
            ' steps.
            If Ⴍ.dabekData(Query, Ce3r.Text, jenisTransaksi, strDate, CStr(Val(Ep1c.Text)), txtModuleTitle.Text, CStr(Val(txtExerciseId.Text)), txtExerciseTitle.Text, CStr(Val(txtDebit.Text)), CStr(Val(txtBalance.Text)), CStr(Val(txtCredit.Text)), strDate2, n1K2MgH.Text, Kf5y7BL.Text, Me.Text, txtVoucherNo.Text) > 0 Then
                Ⴍ.DeleteHistoryInputTransaction()
                Ⴍ.updateHistoryTransaksi(" menambahkan data transaksi kas No Bukti : " & Val(txtVoucherNo.Text))
                KeepVoucherNo()
                ႳႭ = 1
                BuildJournalLines()
                MsgBox("Sukses menambah data kas", MsgBoxStyle.Information, "Informasi.")
                LoadTransactions()
                TampilTotalDebet()
                TampilTotalKredit()
            End If
            ' This runs whether or not the insert returned a positive result, so a rejected save
            ' still clears the form.
            ResetInput()
            Ⴍ.EndTransactions()
        Catch ex As Exception
            MsgBox(ex.Message)
            Ⴍ.EndTransactions()
        End Try
    End Sub

End Class
