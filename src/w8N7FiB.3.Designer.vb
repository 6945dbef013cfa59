Partial Class w8N7FiB
    Inherits System.Windows.Forms.Form

    ' The product layout's controls (w8N7FiB.designer.vb creates them).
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
        ClientSize = New Size(1196, 900)
        txtExercise = New TextBox : TextBox1 = New TextBox : txtModuleId = New TextBox : txtCounter = New TextBox : btnAdd = New Button
        Dim x = 10, y = 660
        For Each c As Control In {q2Z0, m0SR, Jr7o2H0, n9GC, Ce3r, Ey1w, txtModuleId, Ep1c, Kf5y7BL, Yj42, p6TH, w2P0Wmo, x6YA, n6DH, n1K2MgH, j9CHp1q, Me0j2D9, Wf65, e2P7, txtExercise, txtCounter,
                                  txt_custname, txt_id, txt_nama, txt_nama_barang, txt_price, txt_nota, txt_qty, dtp_buy, dtp_duedate, CmbBox_Status, mkt_duaduit, txt_remark, txt_info, txt_sisa, btnAdd,
                                  dcDate, d2Z0, Date3T, TextBox1, tB2, tb3, c2F4, Hb52}
            If x > 1100 Then x = 10 : y += 26
            c.Location = New Point(x, y) : c.Size = New Size(105, 22)
            Controls.Add(c)
            x += 110
        Next
        Wf65.Text = "SIMPAN" : e2P7.Text = "Hapus" : btnAdd.Text = "Simpan jual"
        Jr7o2H0.Items.AddRange({"kas", "bank_masuk", "bank_keluar", "pemb_pribadi", "bank_keluar", "jurnal"})
        Da3Q.ColumnCount = 11
        y = 760
        For Each g In {Hb29, Da3Q, Qa2o, d5Q1, dgv_cust, dgv_barang}
            g.AllowUserToAddRows = False : g.ReadOnly = True : g.MultiSelect = False
            g.SelectionMode = DataGridViewSelectionMode.FullRowSelect
            g.Location = New Point(If(y > 760, 600, 10), If(y > 760, y - 140, y)) : g.Size = New Size(580, 135)
            Controls.Add(g) : g.BringToFront()
            y += 70
        Next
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
