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
    Friend WithEvents q2Z0, m0SR, Ey1w, Kf5y7BL, Yj42, p6TH, w2P0Wmo, n9GC, Ce3r, Ep1c, x6YA, n6DH, n1K2MgH, d2Z0, tB2, tb3 As New TextBox
    Friend WithEvents txt_price, txt_nota, txt_id, txt_custname, txt_nama_barang, txt_nama, txt_qty, txt_remark, txt_info, txt_sisa As New TextBox
    Friend WithEvents mkt_duaduit, Date3T As New MaskedTextBox
    Friend WithEvents Jr7o2H0, CmbBox_Status As New ComboBox
    Friend WithEvents Qa2o, d5Q1, Hb29, Da3Q, dgv_cust, dgv_barang As New DataGridView
    Friend WithEvents Wf65, e2P7 As New Button
    Friend WithEvents j9CHp1q, Me0j2D9, c2F4, Hb52 As New Label
    Friend WithEvents dtp_buy, dtp_duedate, dcDate As New DateTimePicker

    Public Ⴍ As Object

    Public Sub New()
        InitializeComponent()
        txtExercise = New TextBox : TextBox1 = New TextBox : txtModuleId = New TextBox : txtCounter = New TextBox : btnAdd = New Button
        ' Below the designer's own controls, as Mono's scaling has sized them: each field with a label saying
        ' what the code does with it (a tblBKK column where UpdateTransaksi's INSERT is the only clue), in
        ' three groups: the transaction, the sale, the expense list. The code's own labels j9CHp1q and
        ' Me0j2D9 name the two fields they are shown and hidden with.
        Dim y = Controls.Cast(Of Control).Max(Function(c) c.Bottom) + 8
        Dim groups = {
            New (Control, String)() {(q2Z0, "Tanggal"), (Jr7o2H0, "Jenis"), (n9GC, "No bukti"), (Ce3r, "wkt"), (Ep1c, "kode_customer"), (Ey1w, "Modul"), (txtModuleId, "ID modul"), (txtCounter, "No urut modul"),
             (Kf5y7BL, "kurs_kredit"), (txtExercise, "Pilih latihan"), (Yj42, "Latihan"), (p6TH, "ID latihan"), (w2P0Wmo, "Debet"), (x6YA, "Kredit"), (n6DH, "Saldo"),
             (m0SR, "Tgl tiba"), (n1K2MgH, "kurs_debet"), (Wf65, ""), (e2P7, ""), (Hb52, ""), (c2F4, "")},
            New (Control, String)() {(txt_custname, "Pelanggan"), (txt_id, "ID pelanggan"), (txt_info, "Alamat"), (txt_nama, "Barang"), (txt_nama_barang, "ID barang"), (txt_price, "Harga"), (txt_sisa, "Sisa stok"),
             (txt_qty, "Qty"), (txt_nota, "No nota"), (CmbBox_Status, "Status"), (dtp_buy, "Tgl beli"), (dtp_duedate, "Jatuh tempo"), (mkt_duaduit, "Uang"), (txt_remark, "Catatan"), (btnAdd, "")},
            New (Control, String)() {(dcDate, "Tgl biaya"), (d2Z0, "Biaya sejak"), (Date3T, "Tgl mulai"), (TextBox1, "Total bruto"), (tB2, "Total neto"), (tb3, "Total saluid")}}
        For Each group In groups
            Dim x = 10
            For Each field In group
                If x > 900 Then x = 10 : y += 28
                Dim c = field.Item1
                If field.Item2 = "" Then
                    c.SetBounds(x, y, 205, 24)
                Else
                    Dim caption = If(c Is m0SR, Me0j2D9, If(c Is n1K2MgH, j9CHp1q, New Label))
                    caption.Text = field.Item2 : caption.SetBounds(x, y + 3, 92, 20)
                    c.SetBounds(x + 95, y, 110, 24)
                    Controls.Add(caption)
                End If
                Controls.Add(c)
                x += 220
            Next
            y += 36
        Next
        Wf65.Text = "SIMPAN" : e2P7.Text = "Hapus" : btnAdd.Text = "Simpan jual"
        Jr7o2H0.Items.AddRange({"kas", "bank_masuk", "bank_keluar", "pemb_pribadi", "bank_keluar", "jurnal"})
        Da3Q.ColumnCount = 11
        ' Two grids a row, each in its own place; the form scrolls to what its screen can't show.
        Dim grids = {Hb29, Da3Q, Qa2o, d5Q1, dgv_cust, dgv_barang}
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
        Qa2o.Visible = False : d5Q1.Visible = False

        AddHandler Qa2o.CellDoubleClick, AddressOf cellDoubleClick
        AddHandler Qa2o.KeyDown, AddressOf DgV_KeyDown
        AddHandler Yj42.KeyDown, AddressOf Fo65
        AddHandler d5Q1.CellDoubleClick, AddressOf Zs9w
        AddHandler d5Q1.KeyDown, AddressOf d8SJ
        AddHandler Ey1w.Enter, AddressOf y0PN
        AddHandler Ey1w.KeyUp, AddressOf o8C0
        AddHandler Ey1w.KeyPress, AddressOf d2N1
        AddHandler q2Z0.Enter, AddressOf q2Z0_Enter
        AddHandler q2Z0.Validating, AddressOf Ri56
        AddHandler KeyUp, AddressOf FormKeyUp
        AddHandler w2P0Wmo.KeyPress, AddressOf AngkaKeyPress
        AddHandler x6YA.KeyPress, AddressOf AngkaKeyPress
        AddHandler x6YA.Enter, AddressOf x6YA_Enter
        AddHandler x6YA.Leave, AddressOf x6YA_Leave
        AddHandler w2P0Wmo.TextChanged, AddressOf SaldoInput_Changed
        AddHandler x6YA.TextChanged, AddressOf SaldoInput_Changed
        AddHandler p6TH.KeyUp, AddressOf k2M3_KeyUp
        AddHandler Jr7o2H0.SelectionChangeCommitted, AddressOf Jr7o2H0_SelectionChangeCommitted
        AddHandler Wf65.Click, AddressOf Wf65_Click
        AddHandler e2P7.Click, AddressOf DeleteButton_Click
        AddHandler btnAdd.Click, AddressOf SaveTransaction
        AddHandler dgv_cust.DoubleClick, AddressOf dgv_cust_CellDoubleClick
        AddHandler dgv_barang.DoubleClick, AddressOf dgv_barang_CellDoubleClick
        AddHandler txt_nama.KeyPress, AddressOf txt_nama_KeyPress
        AddHandler txt_nama.KeyUp, AddressOf txt_nama_KeyUp
        AddHandler Da3Q.KeyDown, AddressOf ExpenseGrid_KeyDown
        AddHandler Da3Q.MouseDoubleClick, AddressOf ExpenseGrid_MouseDoubleClick
        AddHandler Date3T.Validating, AddressOf DateBox_Validating
        AddHandler Date3T.MaskInputRejected, AddressOf DateBox_MaskInputRejected
        AddHandler CloseButton.Click, AddressOf CloseButton_Click
        AddHandler dcDate.ValueChanged, AddressOf DatePicker_ValueChanged
        AddHandler dcDate.ValueChanged, AddressOf LoadExpenseList
    End Sub

End Class
