Partial Class TransactionForm
    Inherits System.Windows.Forms.Form

    ' The product layout's controls (TransactionForm.Designer.vb creates them).
    Friend WithEvents UnitComboBox As ComboBox
    Friend WithEvents CloseButton, UpdateButton, ExtraButton As Button
    Friend WithEvents SaleTypeTextBox, SalePriceTextBox, HiddenTextBox1, HiddenTextBox2, HiddenTextBox3, TaxRateTextBox, VatTextBox, ProductNameTextBox, StockQuantityTextBox, GroupTextBox, UserNameTextBox, TaxNumberTextBox, TaxOfficeTextBox As TextBox
    Friend WithEvents PlanItemLabel, QuantityUnitLabel, SaleTypeLabel, StockQuantityLabel, UnitLabel, ProductNameLabel, BarcodeLabel, TitleLabel, SalePriceLabel, PercentLabel, TaxRateLabel, CurrencyLabel, VatLabel, GroupLabel, UserNameLabel, TaxNumberLabel, TaxOfficeLabel, VatHintLabel, PurchaseHintLabel As Label
    Friend WithEvents DatePicker As DateTimePicker
    Friend WithEvents TaxOfficeLinePanel, TaxNumberLinePanel, UserNameLinePanel As Panel
    Friend WithEvents ProductPictureBox, TitlePictureBox As PictureBox
    Friend WithEvents PlanItemMaskedTextBox, BarcodeMaskedTextBox, UnitAmountMaskedTextBox As MaskedTextBox
    Friend WithEvents ProductsGrid, ProductSearchGrid, StockSearchGrid As DataGridView

    ' The controls the other parts name.
    Friend WithEvents txtDate, txtArrivalDate, txtModuleTitle, Kf5y7BL, txtExerciseTitle, txtExerciseId, txtDebit, txtVoucherNo, Ce3r, Ep1c, txtCredit, txtBalance, n1K2MgH, txtExpenseFromDate, tB2, tb3 As New TextBox
    Friend WithEvents txt_price, txt_nota, txt_id, txt_custname, txt_nama_barang, txt_nama, txt_qty, txt_remark, txt_info, txt_sisa As New TextBox
    Friend WithEvents mkt_duaduit, Date3T As New MaskedTextBox
    Friend WithEvents cmbTransactionType, CmbBox_Status As New ComboBox
    Friend WithEvents dgvModules, dgvExercises, dgvTransactions, dgvExpenses, dgv_cust, dgv_barang As New DataGridView
    Friend WithEvents btnSave, btnDelete As New Button
    Friend WithEvents j9CHp1q, lblArrivalDate, lblTotalCredit, lblTotalDebit As New Label
    Friend WithEvents dtp_buy, dtp_duedate, dcDate As New DateTimePicker

    Public Ⴍ As Object

    Public Sub New()
        InitializeComponent()
        txtExercise = New TextBox : TextBox1 = New TextBox : txtModuleId = New TextBox : txtCounter = New TextBox : btnAdd = New Button
        ' Below the designer's own controls, as Mono's scaling has sized them: each field with a label saying
        ' what the code does with it (a tblBKK column where UpdateTransaksi's INSERT is the only clue), in
        ' three groups: the transaction, the sale, the expense list. The code's own labels j9CHp1q and
        ' lblArrivalDate name the two fields they are shown and hidden with.
        Dim y = Controls.Cast(Of Control).Max(Function(c) c.Bottom) + 8
        Dim groups = {
            New (Control, String)() {(txtDate, "Tanggal"), (cmbTransactionType, "Jenis"), (txtVoucherNo, "No bukti"), (Ce3r, "wkt"), (Ep1c, "kode_customer"), (txtModuleTitle, "Modul"), (txtModuleId, "ID modul"), (txtCounter, "No urut modul"),
             (Kf5y7BL, "kurs_kredit"), (txtExercise, "Pilih latihan"), (txtExerciseTitle, "Latihan"), (txtExerciseId, "ID latihan"), (txtDebit, "Debet"), (txtCredit, "Kredit"), (txtBalance, "Saldo"),
             (txtArrivalDate, "Tgl tiba"), (n1K2MgH, "kurs_debet"), (btnSave, ""), (btnDelete, ""), (lblTotalDebit, ""), (lblTotalCredit, "")},
            New (Control, String)() {(txt_custname, "Pelanggan"), (txt_id, "ID pelanggan"), (txt_info, "Alamat"), (txt_nama, "Barang"), (txt_nama_barang, "ID barang"), (txt_price, "Harga"), (txt_sisa, "Sisa stok"),
             (txt_qty, "Qty"), (txt_nota, "No nota"), (CmbBox_Status, "Status"), (dtp_buy, "Tgl beli"), (dtp_duedate, "Jatuh tempo"), (mkt_duaduit, "Uang"), (txt_remark, "Catatan"), (btnAdd, "")},
            New (Control, String)() {(dcDate, "Tgl biaya"), (txtExpenseFromDate, "Biaya sejak"), (Date3T, "Tgl mulai"), (TextBox1, "Total bruto"), (tB2, "Total neto"), (tb3, "Total saluid")}}
        For Each group In groups
            Dim x = 10
            For Each field In group
                If x > 900 Then x = 10 : y += 28
                Dim c = field.Item1
                If field.Item2 = "" Then
                    c.SetBounds(x, y, 205, 24)
                Else
                    Dim caption = If(c Is txtArrivalDate, lblArrivalDate, If(c Is n1K2MgH, j9CHp1q, New Label))
                    caption.Text = field.Item2 : caption.SetBounds(x, y + 3, 92, 20)
                    c.SetBounds(x + 95, y, 110, 24)
                    Controls.Add(caption)
                End If
                Controls.Add(c)
                x += 220
            Next
            y += 36
        Next
        btnSave.Text = "SIMPAN" : btnDelete.Text = "Hapus" : btnAdd.Text = "Simpan jual"
        cmbTransactionType.Items.AddRange({"kas", "bank_masuk", "bank_keluar", "pemb_pribadi", "bank_keluar", "jurnal"})
        dgvExpenses.ColumnCount = 11
        ' Two grids a row, each in its own place; the form scrolls to what its screen can't show.
        Dim grids = {dgvTransactions, dgvExpenses, dgvModules, dgvExercises, dgv_cust, dgv_barang}
        For i = 0 To grids.Length - 1
            Dim g = grids(i)
            g.AllowUserToAddRows = False : g.ReadOnly = True : g.MultiSelect = False
            g.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            g.SetBounds(10 + (i Mod 2) * 590, y + (i \ 2) * 145, 580, 135)
            Controls.Add(g)
        Next
        ClientSize = New Size(Controls.Cast(Of Control).Max(Function(c) c.Right), y + 3 * 145)
        AutoScroll = True
        Call New AjustFenetre().Fit(Me)
        dgvModules.Visible = False : dgvExercises.Visible = False

        AddHandler dgvModules.CellDoubleClick, AddressOf cellDoubleClick
        AddHandler dgvModules.KeyDown, AddressOf DgV_KeyDown
        AddHandler txtExerciseTitle.KeyDown, AddressOf txtExerciseTitle_KeyDown
        AddHandler dgvExercises.CellDoubleClick, AddressOf dgvExercises_CellDoubleClick
        AddHandler dgvExercises.KeyDown, AddressOf dgvExercises_KeyDown
        AddHandler txtModuleTitle.Enter, AddressOf txtModuleTitle_Enter
        AddHandler txtModuleTitle.KeyUp, AddressOf txtModuleTitle_KeyUp
        AddHandler txtModuleTitle.KeyPress, AddressOf txtModuleTitle_KeyPress
        AddHandler txtDate.Enter, AddressOf txtDate_Enter
        AddHandler txtDate.Validating, AddressOf txtDate_Validating
        AddHandler KeyUp, AddressOf FormKeyUp
        AddHandler txtDebit.KeyPress, AddressOf AngkaKeyPress
        AddHandler txtCredit.KeyPress, AddressOf AngkaKeyPress
        AddHandler txtCredit.Enter, AddressOf txtCredit_Enter
        AddHandler txtCredit.Leave, AddressOf txtCredit_Leave
        AddHandler txtDebit.TextChanged, AddressOf SaldoInput_Changed
        AddHandler txtCredit.TextChanged, AddressOf SaldoInput_Changed
        AddHandler txtExerciseId.KeyUp, AddressOf txtExerciseId_KeyUp
        AddHandler cmbTransactionType.SelectionChangeCommitted, AddressOf cmbTransactionType_SelectionChangeCommitted
        AddHandler btnSave.Click, AddressOf btnSave_Click
        AddHandler btnDelete.Click, AddressOf DeleteButton_Click
        AddHandler btnAdd.Click, AddressOf SaveTransaction
        AddHandler dgv_cust.DoubleClick, AddressOf dgv_cust_CellDoubleClick
        AddHandler dgv_barang.DoubleClick, AddressOf dgv_barang_CellDoubleClick
        AddHandler txt_nama.KeyPress, AddressOf txt_nama_KeyPress
        AddHandler txt_nama.KeyUp, AddressOf txt_nama_KeyUp
        AddHandler dgvExpenses.KeyDown, AddressOf ExpenseGrid_KeyDown
        AddHandler dgvExpenses.MouseDoubleClick, AddressOf ExpenseGrid_MouseDoubleClick
        AddHandler Date3T.Validating, AddressOf DateBox_Validating
        AddHandler Date3T.MaskInputRejected, AddressOf DateBox_MaskInputRejected
        AddHandler CloseButton.Click, AddressOf CloseButton_Click
        AddHandler dcDate.ValueChanged, AddressOf DatePicker_ValueChanged
        AddHandler dcDate.ValueChanged, AddressOf LoadExpenseList
    End Sub

End Class
