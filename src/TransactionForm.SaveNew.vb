Partial Public Class TransactionForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks txtDebit, then txtBalance, against Eb30.d3Y5 values, showing one critical message and
    ''' focusing the first failing box. Otherwise it builds an insert statement as text and passes
    ''' it to Ⴍ through CallByName. A positive result runs the reload and journal steps. ResetInput
    ''' and the later call on Ⴍ run after either result, and the Catch shows the error before making
    ''' the same call.
    ''' </summary>
    Sub Bg7i()
        If txtDebit.Text = Eb30.d3Y5("Kode Transaksi Tidak Boleh Kosong", 439019156, 15, 5) Then
            MsgBox(Eb30.d3Y5("Kode Transaksi Tidak Boleh Kosong", 439082234, 1, 0), MsgBoxStyle.Critical, Eb30.d3Y5("Peringatan", 439082195, 3, 6))
            txtDebit.Focus()
        ElseIf txtBalance.Text = Eb30.d3Y5("Harap Inputkan Nama", 439019161, 0, 8) Then
            MsgBox(Eb30.d3Y5("Harap Inputkan Nama", 439082017, 9, 2), MsgBoxStyle.Critical, Eb30.d3Y5("peringatan", 439081989, 11, 3))
            txtBalance.Focus()
        Else
            Try
                ' CDate follows the current culture, so date text it cannot read throws here and
                ' lands in the Catch below.
                Dim tanggalKirim = CDate(txtDate.Text).ToString(Eb30.d3Y5("yyyy-MM-dd", 439082093, 12, 7))
                ' After being parsed, formatted with an Eb30.d3Y5 pattern and parsed again,
                ' jamTiba is a Date. The query turns it back into text through the default,
                ' culture-dependent Date conversion.
                Dim jamTiba = CDate(CDate(txtArrivalDate.Text).ToString(Eb30.d3Y5("HH:mm:ss", 439082095, 5, 5)))
                Dim jenisTransaksi = String.Empty
                ' Form_Load sets index 0, so the first branch applies until the user picks
                ' another. An index outside 0 to 5 leaves jenisTransaksi empty.
                If cmbTransactionType.SelectedIndex = 0 Then
                    jenisTransaksi = Eb30.d3Y5("Sales", 439082159, 15, 1)
                    cmbTransactionType.Text = jenisTransaksi
                ElseIf cmbTransactionType.SelectedIndex = 1 Then
                    jenisTransaksi = Eb30.d3Y5("Configuration", 439082170, 12, 7)
                    cmbTransactionType.Text = jenisTransaksi
                ElseIf cmbTransactionType.SelectedIndex = 2 Then
                    jenisTransaksi = Eb30.d3Y5("Launching", 439018316, 4, 1)
                    cmbTransactionType.Text = jenisTransaksi
                ElseIf cmbTransactionType.SelectedIndex = 3 Then
                    jenisTransaksi = Eb30.d3Y5("Maintenance", 439082124, 5, 7)
                    cmbTransactionType.Text = jenisTransaksi
                ElseIf cmbTransactionType.SelectedIndex = 4 Then
                    jenisTransaksi = Eb30.d3Y5("Pengecekkan", 439082138, 7, 0)
                    cmbTransactionType.Text = jenisTransaksi
                ElseIf cmbTransactionType.SelectedIndex = 5 Then
                    jenisTransaksi = Eb30.d3Y5("Service", 439082221, 4, 2)
                    cmbTransactionType.Text = jenisTransaksi
                End If
                ' Text fields have each single quote doubled, so it's becomes it''s inside the
                ' literal. Numeric fields pass through Val, so "12x" becomes 12. The two-argument
                ' If returns the fallback only when the concatenation is Nothing.
                Dim query = If(Eb30.d3Y5("INSERT INTO t_data_machine (Kode_Transaksi,Jenis_Transaksi,Nama_Pengirim,Tanggal_Pengiriman,Nama_Mesin,Bunga,Posisi,No_Fax,No_Handphone,Tanggal_Tiba,Alamat,Keterangan,id_mitra) VALUES ('", 439068341, 0, 0) & Replace(Ce3r.Text, "'", "''") & Eb30.d3Y5("','", 439068311, 0, 2) & jenisTransaksi & Eb30.d3Y5("','", 439068385, 14, 4) & tanggalKirim & Eb30.d3Y5("','", 439068406, 4, 0) & Val(Ep1c.Text) & Eb30.d3Y5("','", 439068352, 7, 5) & Replace(txtModuleTitle.Text, "'", "''") & Eb30.d3Y5("','", 439068372, 11, 2) & Val(txtExerciseId.Text) & Eb30.d3Y5("','", 439068198, 11, 0) & Replace(txtExerciseTitle.Text, "'", "''") & Eb30.d3Y5("','", 439068171, 1, 3) & Val(txtDebit.Text) & Eb30.d3Y5("','", 439068189, 9, 4) & Val(txtBalance.Text) _
                              & Eb30.d3Y5("','", 439068258, 4, 8) & Val(txtCredit.Text) & Eb30.d3Y5("','", 439068287, 13, 2) & jamTiba & Eb30.d3Y5("','", 439068237, 7, 0) & Replace(n1K2MgH.Text, "'", "''") & Eb30.d3Y5("','", 439068252, 8, 0) & Replace(Kf5y7BL.Text, "'", "''") & Eb30.d3Y5("','", 439068591, 6, 6) & Me.Text & Eb30.d3Y5("')", 439068600, 11, 1) & Replace(txtVoucherNo.Text, "'", "''"), Eb30.d3Y5("-", 439019161, 4, 8))
                If CallByName(Ⴍ, Eb30.d3Y5(Nothing, 439017816, 10, 8), CallType.Get, query) > 0 Then
                    CallByName(Ⴍ, Eb30.d3Y5(Nothing, 439082919, 4, 8), CallType.Method)
                    If CallByName(Ⴍ, Eb30.d3Y5(Nothing, 439017811, 5, 3), CallType.Get, If(Eb30.d3Y5("select Kode_Transaksi from t_data_machine where Kode_Mitra=", 439068598, 14, 1) & Val(txtVoucherNo.Text), Eb30.d3Y5("-", 439019159, 5, 6))) > 0 Then
                    End If
                    ' Runs only after a positive result: LoadTransactions and KeepVoucherNo run,
                    ' then ႳႭ is set to 1 before BuildJournalLines.
                    LoadTransactions()
                    KeepVoucherNo()
                    ႳႭ = 1
                    BuildJournalLines()
                End If
                ' Reached on both the positive and non-positive paths, so the input is reset
                ' whether or not the insert reported rows.
                ResetInput()
                CallByName(Ⴍ, Eb30.d3Y5("ROLLBACK", 439082921, 11, 6), CallType.Method)
            Catch ex As Exception
                MsgBox(ex.Message)
                CallByName(Ⴍ, Eb30.d3Y5("ROLLBACK", 439082921, 2, 6), CallType.Method)
            End Try
        End If
    End Sub

End Class
