Partial Class TransactionForm
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(TransactionForm))
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle79 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle80 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        PlanItemLabel = New System.Windows.Forms.Label()
        QuantityUnitLabel = New System.Windows.Forms.Label()
        PlanItemMaskedTextBox = New System.Windows.Forms.MaskedTextBox()
        SaleTypeTextBox = New System.Windows.Forms.TextBox()
        SaleTypeLabel = New System.Windows.Forms.Label()
        StockQuantityLabel = New System.Windows.Forms.Label()
        UnitComboBox = New System.Windows.Forms.ComboBox()
        UnitLabel = New System.Windows.Forms.Label()
        SalePriceTextBox = New System.Windows.Forms.TextBox()
        ProductNameLabel = New System.Windows.Forms.Label()
        BarcodeLabel = New System.Windows.Forms.Label()
        BarcodeMaskedTextBox = New System.Windows.Forms.MaskedTextBox()
        TitleLabel = New System.Windows.Forms.Label()
        SalePriceLabel = New System.Windows.Forms.Label()
        CloseButton = New System.Windows.Forms.Button()
        HiddenTextBox1 = New System.Windows.Forms.TextBox()
        HiddenTextBox2 = New System.Windows.Forms.TextBox()
        HiddenTextBox3 = New System.Windows.Forms.TextBox()
        ProductsGrid = New System.Windows.Forms.DataGridView()
        UpdateButton = New System.Windows.Forms.Button()
        TaxRateTextBox = New System.Windows.Forms.TextBox()
        PercentLabel = New System.Windows.Forms.Label()
        TaxRateLabel = New System.Windows.Forms.Label()
        CurrencyLabel = New System.Windows.Forms.Label()
        VatTextBox = New System.Windows.Forms.TextBox()
        VatLabel = New System.Windows.Forms.Label()
        UnitAmountMaskedTextBox = New System.Windows.Forms.MaskedTextBox()
        ProductSearchGrid = New System.Windows.Forms.DataGridView()
        ProductNameTextBox = New System.Windows.Forms.TextBox()
        StockSearchGrid = New System.Windows.Forms.DataGridView()
        StockQuantityTextBox = New System.Windows.Forms.TextBox()
        GroupTextBox = New System.Windows.Forms.TextBox()
        GroupLabel = New System.Windows.Forms.Label()
        UserNameLabel = New System.Windows.Forms.Label()
        TaxNumberLabel = New System.Windows.Forms.Label()
        TaxOfficeLabel = New System.Windows.Forms.Label()
        UserNameTextBox = New System.Windows.Forms.TextBox()
        TaxNumberTextBox = New System.Windows.Forms.TextBox()
        TaxOfficeTextBox = New System.Windows.Forms.TextBox()
        TaxOfficeLinePanel = New System.Windows.Forms.Panel()
        TaxNumberLinePanel = New System.Windows.Forms.Panel()
        UserNameLinePanel = New System.Windows.Forms.Panel()
        ProductPictureBox = New System.Windows.Forms.PictureBox()
        TitlePictureBox = New System.Windows.Forms.PictureBox()
        ExtraButton = New System.Windows.Forms.Button()
        DatePicker = New System.Windows.Forms.DateTimePicker()
        VatHintLabel = New System.Windows.Forms.Label()
        PurchaseHintLabel = New System.Windows.Forms.Label()
        CType(ProductsGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ProductSearchGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(StockSearchGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(ProductPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(TitlePictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        '
        'PlanItemLabel
        '
        PlanItemLabel.AutoSize = True
        PlanItemLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        PlanItemLabel.ForeColor = System.Drawing.Color.Black
        PlanItemLabel.Location = New System.Drawing.Point(10, 243)
        PlanItemLabel.Name = "Ke3x"
        PlanItemLabel.Size = New System.Drawing.Size(95, 19)
        PlanItemLabel.TabIndex = 34
        PlanItemLabel.Text = "Plan Eleman"
        '
        'QuantityUnitLabel
        '
        QuantityUnitLabel.AutoSize = True
        QuantityUnitLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        QuantityUnitLabel.ForeColor = System.Drawing.Color.Black
        QuantityUnitLabel.Location = New System.Drawing.Point(324, 245)
        QuantityUnitLabel.Name = "Qr4E"
        QuantityUnitLabel.Size = New System.Drawing.Size(96, 19)
        QuantityUnitLabel.TabIndex = 32
        QuantityUnitLabel.Text = "Miktar Birimi"
        '
        'PlanItemMaskedTextBox
        '
        PlanItemMaskedTextBox.BackColor = System.Drawing.Color.GhostWhite
        PlanItemMaskedTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        PlanItemMaskedTextBox.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        PlanItemMaskedTextBox.ForeColor = System.Drawing.Color.Black
        PlanItemMaskedTextBox.Location = New System.Drawing.Point(111, 241)
        PlanItemMaskedTextBox.Name = "Zp4t"
        PlanItemMaskedTextBox.Size = New System.Drawing.Size(208, 26)
        PlanItemMaskedTextBox.TabIndex = 10
        '
        'SaleTypeTextBox
        '
        SaleTypeTextBox.BackColor = System.Drawing.Color.GhostWhite
        SaleTypeTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        SaleTypeTextBox.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        SaleTypeTextBox.ForeColor = System.Drawing.Color.Black
        SaleTypeTextBox.Location = New System.Drawing.Point(91, 199)
        SaleTypeTextBox.Name = "Bp8j"
        SaleTypeTextBox.Size = New System.Drawing.Size(229, 26)
        SaleTypeTextBox.TabIndex = 7
        '
        'SaleTypeLabel
        '
        SaleTypeLabel.AutoSize = True
        SaleTypeLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        SaleTypeLabel.ForeColor = System.Drawing.Color.Black
        SaleTypeLabel.Location = New System.Drawing.Point(10, 201)
        SaleTypeLabel.Name = "Qd1B"
        SaleTypeLabel.Size = New System.Drawing.Size(64, 19)
        SaleTypeLabel.TabIndex = 26
        SaleTypeLabel.Text = "Sat Ţekli"
        '
        'StockQuantityLabel
        '
        StockQuantityLabel.AutoSize = True
        StockQuantityLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        StockQuantityLabel.ForeColor = System.Drawing.Color.Black
        StockQuantityLabel.Location = New System.Drawing.Point(326, 150)
        StockQuantityLabel.Name = "Kc4m5"
        StockQuantityLabel.Size = New System.Drawing.Size(59, 19)
        StockQuantityLabel.TabIndex = 23
        StockQuantityLabel.Text = "Stok Mik."
        '
        'UnitComboBox
        '
        UnitComboBox.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        UnitComboBox.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        UnitComboBox.BackColor = System.Drawing.Color.GhostWhite
        UnitComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        UnitComboBox.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UnitComboBox.Font = New System.Drawing.Font("Cambria", 10.0!)
        UnitComboBox.ForeColor = System.Drawing.Color.Black
        UnitComboBox.FormattingEnabled = True
        UnitComboBox.Items.AddRange(New Object() {"ADET - AD", "KG. - KG", "LİTRE - LT", "METRE - MT", "METREKARE - M2", "METREKÜP - M3"})
        UnitComboBox.Location = New System.Drawing.Point(72, 151)
        UnitComboBox.Name = "Vj75m1"
        UnitComboBox.Size = New System.Drawing.Size(248, 23)
        UnitComboBox.TabIndex = 5
        '
        'UnitLabel
        '
        UnitLabel.AutoSize = True
        UnitLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        UnitLabel.ForeColor = System.Drawing.Color.Black
        UnitLabel.Location = New System.Drawing.Point(10, 152)
        UnitLabel.Name = "Pm4N"
        UnitLabel.Size = New System.Drawing.Size(48, 19)
        UnitLabel.TabIndex = 20
        UnitLabel.Text = "Ürün Ad"
        '
        'SalePriceTextBox
        '
        SalePriceTextBox.BackColor = System.Drawing.Color.GhostWhite
        SalePriceTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        SalePriceTextBox.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        SalePriceTextBox.ForeColor = System.Drawing.Color.Black
        SalePriceTextBox.Location = New System.Drawing.Point(748, 108)
        SalePriceTextBox.Name = "Im7C"
        SalePriceTextBox.Size = New System.Drawing.Size(198, 26)
        SalePriceTextBox.TabIndex = 4
        '
        'ProductNameLabel
        '
        ProductNameLabel.AutoSize = True
        ProductNameLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        ProductNameLabel.ForeColor = System.Drawing.Color.Black
        ProductNameLabel.Location = New System.Drawing.Point(326, 106)
        ProductNameLabel.Name = "Ej5a"
        ProductNameLabel.Size = New System.Drawing.Size(48, 19)
        ProductNameLabel.TabIndex = 15
        ProductNameLabel.Text = "Ürün Ad"
        '
        'BarcodeLabel
        '
        BarcodeLabel.AutoSize = True
        BarcodeLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        BarcodeLabel.ForeColor = System.Drawing.Color.Black
        BarcodeLabel.Location = New System.Drawing.Point(10, 109)
        BarcodeLabel.Name = "Cj68"
        BarcodeLabel.Size = New System.Drawing.Size(45, 19)
        BarcodeLabel.TabIndex = 12
        BarcodeLabel.Text = "Barkod"
        '
        'BarcodeMaskedTextBox
        '
        BarcodeMaskedTextBox.BackColor = System.Drawing.Color.GhostWhite
        BarcodeMaskedTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        BarcodeMaskedTextBox.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        BarcodeMaskedTextBox.ForeColor = System.Drawing.Color.Black
        BarcodeMaskedTextBox.Location = New System.Drawing.Point(72, 106)
        BarcodeMaskedTextBox.Mask = "0000"
        BarcodeMaskedTextBox.Name = "Hy1o"
        BarcodeMaskedTextBox.Size = New System.Drawing.Size(86, 26)
        BarcodeMaskedTextBox.TabIndex = 1
        '
        'TitleLabel
        '
        TitleLabel.AutoSize = True
        TitleLabel.Font = New System.Drawing.Font("Cambria", 30.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TitleLabel.ForeColor = System.Drawing.Color.Black
        TitleLabel.Location = New System.Drawing.Point(477, 10)
        TitleLabel.Name = "Ow0D"
        TitleLabel.Size = New System.Drawing.Size(253, 48)
        TitleLabel.TabIndex = 36
        TitleLabel.Text = "ÜRÜN/HİZMET"
        '
        'SalePriceLabel
        '
        SalePriceLabel.AutoSize = True
        SalePriceLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        SalePriceLabel.ForeColor = System.Drawing.Color.Black
        SalePriceLabel.Location = New System.Drawing.Point(665, 106)
        SalePriceLabel.Name = "Xf6q"
        SalePriceLabel.Size = New System.Drawing.Size(64, 19)
        SalePriceLabel.TabIndex = 18
        SalePriceLabel.Text = "Sat. Fiyat"
        '
        'CloseButton
        '
        CloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(111, Byte), Integer))
        CloseButton.FlatAppearance.BorderSize = 0
        CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        CloseButton.Font = New System.Drawing.Font("Cambria", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CloseButton.ForeColor = System.Drawing.Color.Red
        CloseButton.Image = CType(resources.GetObject("Ds4D.Image"), System.Drawing.Image)
        CloseButton.Location = New System.Drawing.Point(1143, 0)
        CloseButton.Name = "Ds4D"
        CloseButton.Size = New System.Drawing.Size(53, 49)
        CloseButton.TabIndex = 91118
        CloseButton.TabStop = False
        CloseButton.UseVisualStyleBackColor = False
        '
        'HiddenTextBox1
        '
        HiddenTextBox1.BackColor = System.Drawing.Color.AliceBlue
        HiddenTextBox1.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        HiddenTextBox1.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        HiddenTextBox1.ForeColor = System.Drawing.Color.Teal
        HiddenTextBox1.Location = New System.Drawing.Point(139, 12)
        HiddenTextBox1.Name = "Bb7i"
        HiddenTextBox1.Size = New System.Drawing.Size(48, 26)
        HiddenTextBox1.TabIndex = 91116
        HiddenTextBox1.TabStop = False
        HiddenTextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        HiddenTextBox1.Visible = False
        '
        'HiddenTextBox2
        '
        HiddenTextBox2.BackColor = System.Drawing.Color.AliceBlue
        HiddenTextBox2.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        HiddenTextBox2.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        HiddenTextBox2.ForeColor = System.Drawing.Color.Teal
        HiddenTextBox2.Location = New System.Drawing.Point(85, 12)
        HiddenTextBox2.Name = "Mv5h"
        HiddenTextBox2.Size = New System.Drawing.Size(48, 26)
        HiddenTextBox2.TabIndex = 91115
        HiddenTextBox2.TabStop = False
        HiddenTextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        HiddenTextBox2.Visible = False
        '
        'HiddenTextBox3
        '
        HiddenTextBox3.BackColor = System.Drawing.Color.AliceBlue
        HiddenTextBox3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        HiddenTextBox3.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        HiddenTextBox3.ForeColor = System.Drawing.Color.Teal
        HiddenTextBox3.Location = New System.Drawing.Point(5, 13)
        HiddenTextBox3.Name = "Yy2i"
        HiddenTextBox3.Size = New System.Drawing.Size(70, 26)
        HiddenTextBox3.TabIndex = 40
        HiddenTextBox3.Visible = False
        '
        'ProductsGrid
        '
        ProductsGrid.AllowUserToAddRows = False
        ProductsGrid.AllowUserToDeleteRows = False
        ProductsGrid.AllowUserToResizeRows = False
        ProductsGrid.BackgroundColor = System.Drawing.Color.GhostWhite
        ProductsGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle20.BackColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Cambria", 12.0!)
        DataGridViewCellStyle20.ForeColor = System.Drawing.Color.Crimson
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.Color.Crimson
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        ProductsGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        ProductsGrid.ColumnHeadersHeight = 28
        ProductsGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle21.BackColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Cambria", 12.0!)
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.Color.DarkTurquoise
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        ProductsGrid.DefaultCellStyle = DataGridViewCellStyle21
        ProductsGrid.EnableHeadersVisualStyles = False
        ProductsGrid.GridColor = System.Drawing.Color.Gray
        ProductsGrid.Location = New System.Drawing.Point(12, 280)
        ProductsGrid.Name = "Lg18"
        ProductsGrid.ReadOnly = True
        ProductsGrid.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        ProductsGrid.RowHeadersVisible = False
        ProductsGrid.RowHeadersWidth = 42
        ProductsGrid.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.Black
        ProductsGrid.RowsDefaultCellStyle = DataGridViewCellStyle22
        ProductsGrid.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        ProductsGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        ProductsGrid.Size = New System.Drawing.Size(1172, 336)
        ProductsGrid.TabIndex = 39
        ProductsGrid.TabStop = False
        '
        'UpdateButton
        '
        UpdateButton.BackColor = System.Drawing.Color.DarkSlateGray
        UpdateButton.FlatAppearance.BorderSize = 0
        UpdateButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        UpdateButton.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        UpdateButton.ForeColor = System.Drawing.Color.GhostWhite
        UpdateButton.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        UpdateButton.Location = New System.Drawing.Point(841, 227)
        UpdateButton.Name = "Vk6u"
        UpdateButton.Size = New System.Drawing.Size(106, 39)
        UpdateButton.TabIndex = 12
        UpdateButton.Text = "Güncelle"
        UpdateButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        UpdateButton.UseVisualStyleBackColor = False
        '
        'TaxRateTextBox
        '
        TaxRateTextBox.BackColor = System.Drawing.Color.GhostWhite
        TaxRateTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TaxRateTextBox.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        TaxRateTextBox.ForeColor = System.Drawing.Color.Black
        TaxRateTextBox.Location = New System.Drawing.Point(457, 199)
        TaxRateTextBox.Name = "Uj3x"
        TaxRateTextBox.Size = New System.Drawing.Size(198, 26)
        TaxRateTextBox.TabIndex = 8
        '
        'PercentLabel
        '
        PercentLabel.AutoSize = True
        PercentLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        PercentLabel.ForeColor = System.Drawing.Color.Black
        PercentLabel.Location = New System.Drawing.Point(435, 201)
        PercentLabel.Name = "Gz0x3"
        PercentLabel.Size = New System.Drawing.Size(12, 19)
        PercentLabel.TabIndex = 29
        PercentLabel.Text = "%"
        '
        'TaxRateLabel
        '
        TaxRateLabel.AutoSize = True
        TaxRateLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        TaxRateLabel.ForeColor = System.Drawing.Color.Black
        TaxRateLabel.Location = New System.Drawing.Point(326, 203)
        TaxRateLabel.Name = "Ik1S"
        TaxRateLabel.Size = New System.Drawing.Size(66, 19)
        TaxRateLabel.TabIndex = 28
        TaxRateLabel.Text = "Vergi Ora"
        '
        'CurrencyLabel
        '
        CurrencyLabel.AutoSize = True
        CurrencyLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CurrencyLabel.ForeColor = System.Drawing.Color.Black
        CurrencyLabel.Location = New System.Drawing.Point(716, 203)
        CurrencyLabel.Name = "Wr7H"
        CurrencyLabel.Size = New System.Drawing.Size(12, 19)
        CurrencyLabel.TabIndex = 31
        CurrencyLabel.Text = "₺"
        '
        'VatTextBox
        '
        VatTextBox.BackColor = System.Drawing.Color.GhostWhite
        VatTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        VatTextBox.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        VatTextBox.ForeColor = System.Drawing.Color.Black
        VatTextBox.Location = New System.Drawing.Point(749, 199)
        VatTextBox.Name = "Te1b"
        VatTextBox.Size = New System.Drawing.Size(198, 26)
        VatTextBox.TabIndex = 9
        '
        'VatLabel
        '
        VatLabel.AutoSize = True
        VatLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        VatLabel.ForeColor = System.Drawing.Color.Black
        VatLabel.Location = New System.Drawing.Point(657, 202)
        VatLabel.Name = "Ct1a"
        VatLabel.Size = New System.Drawing.Size(39, 19)
        VatLabel.TabIndex = 30
        VatLabel.Text = "KDV%"
        '
        'UnitAmountMaskedTextBox
        '
        UnitAmountMaskedTextBox.BackColor = System.Drawing.Color.GhostWhite
        UnitAmountMaskedTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UnitAmountMaskedTextBox.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        UnitAmountMaskedTextBox.ForeColor = System.Drawing.Color.Black
        UnitAmountMaskedTextBox.Location = New System.Drawing.Point(457, 241)
        UnitAmountMaskedTextBox.Mask = "00,00"
        UnitAmountMaskedTextBox.Name = "Cn7y"
        UnitAmountMaskedTextBox.Size = New System.Drawing.Size(99, 26)
        UnitAmountMaskedTextBox.TabIndex = 11
        '
        'ProductSearchGrid
        '
        ProductSearchGrid.AllowUserToAddRows = False
        ProductSearchGrid.AllowUserToDeleteRows = False
        ProductSearchGrid.AllowUserToResizeRows = False
        ProductSearchGrid.BackgroundColor = System.Drawing.Color.GhostWhite
        ProductSearchGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle79.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle79.BackColor = System.Drawing.Color.Teal
        DataGridViewCellStyle79.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle79.ForeColor = System.Drawing.Color.Teal
        DataGridViewCellStyle79.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle79.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle79.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        ProductSearchGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle79
        ProductSearchGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        ProductSearchGrid.ColumnHeadersVisible = False
        DataGridViewCellStyle80.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle80.BackColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle80.Font = New System.Drawing.Font("Cambria", 12.0!)
        DataGridViewCellStyle80.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle80.SelectionBackColor = System.Drawing.Color.DarkTurquoise
        DataGridViewCellStyle80.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle80.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        ProductSearchGrid.DefaultCellStyle = DataGridViewCellStyle80
        ProductSearchGrid.EnableHeadersVisualStyles = False
        ProductSearchGrid.GridColor = System.Drawing.Color.Gray
        ProductSearchGrid.Location = New System.Drawing.Point(388, 132)
        ProductSearchGrid.MultiSelect = False
        ProductSearchGrid.Name = "Qf8t5"
        ProductSearchGrid.ReadOnly = True
        ProductSearchGrid.RowHeadersVisible = False
        DataGridViewCellStyle81.ForeColor = System.Drawing.Color.Black
        ProductSearchGrid.RowsDefaultCellStyle = DataGridViewCellStyle81
        ProductSearchGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        ProductSearchGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        ProductSearchGrid.Size = New System.Drawing.Size(369, 135)
        ProductSearchGrid.TabIndex = 40121
        ProductSearchGrid.TabStop = False
        ProductSearchGrid.Visible = False
        '
        'ProductNameTextBox
        '
        ProductNameTextBox.BackColor = System.Drawing.Color.GhostWhite
        ProductNameTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        ProductNameTextBox.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        ProductNameTextBox.ForeColor = System.Drawing.Color.Black
        ProductNameTextBox.Location = New System.Drawing.Point(388, 107)
        ProductNameTextBox.Name = "Xy9O"
        ProductNameTextBox.Size = New System.Drawing.Size(267, 26)
        ProductNameTextBox.TabIndex = 3
        '
        'StockSearchGrid
        '
        StockSearchGrid.AllowUserToAddRows = False
        StockSearchGrid.AllowUserToDeleteRows = False
        StockSearchGrid.AllowUserToResizeRows = False
        StockSearchGrid.BackgroundColor = System.Drawing.Color.GhostWhite
        StockSearchGrid.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle82.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle82.BackColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle82.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle82.ForeColor = System.Drawing.Color.Teal
        DataGridViewCellStyle82.SelectionBackColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle82.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle82.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        StockSearchGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle82
        StockSearchGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        StockSearchGrid.ColumnHeadersVisible = False
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle83.BackColor = System.Drawing.Color.GhostWhite
        DataGridViewCellStyle83.Font = New System.Drawing.Font("Cambria", 12.0!)
        DataGridViewCellStyle83.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle83.SelectionBackColor = System.Drawing.Color.DarkTurquoise
        DataGridViewCellStyle83.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle83.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        StockSearchGrid.DefaultCellStyle = DataGridViewCellStyle83
        StockSearchGrid.EnableHeadersVisualStyles = False
        StockSearchGrid.GridColor = System.Drawing.Color.Gray
        StockSearchGrid.Location = New System.Drawing.Point(388, 173)
        StockSearchGrid.MultiSelect = False
        StockSearchGrid.Name = "Bz2y2"
        StockSearchGrid.ReadOnly = True
        StockSearchGrid.RowHeadersVisible = False
        DataGridViewCellStyle84.ForeColor = System.Drawing.Color.Black
        StockSearchGrid.RowsDefaultCellStyle = DataGridViewCellStyle84
        StockSearchGrid.ScrollBars = System.Windows.Forms.ScrollBars.None
        StockSearchGrid.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        StockSearchGrid.Size = New System.Drawing.Size(559, 202)
        StockSearchGrid.TabIndex = 40124
        StockSearchGrid.TabStop = False
        StockSearchGrid.Visible = False
        '
        'StockQuantityTextBox
        '
        StockQuantityTextBox.BackColor = System.Drawing.Color.GhostWhite
        StockQuantityTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        StockQuantityTextBox.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        StockQuantityTextBox.ForeColor = System.Drawing.Color.Black
        StockQuantityTextBox.Location = New System.Drawing.Point(388, 148)
        StockQuantityTextBox.Name = "Ff3j"
        StockQuantityTextBox.Size = New System.Drawing.Size(559, 26)
        StockQuantityTextBox.TabIndex = 6
        '
        'GroupTextBox
        '
        GroupTextBox.BackColor = System.Drawing.Color.GhostWhite
        GroupTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        GroupTextBox.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        GroupTextBox.ForeColor = System.Drawing.Color.Black
        GroupTextBox.Location = New System.Drawing.Point(222, 107)
        GroupTextBox.Name = "Dd7h"
        GroupTextBox.Size = New System.Drawing.Size(98, 26)
        GroupTextBox.TabIndex = 2
        GroupTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'GroupLabel
        '
        GroupLabel.AutoSize = True
        GroupLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        GroupLabel.ForeColor = System.Drawing.Color.Black
        GroupLabel.Location = New System.Drawing.Point(178, 107)
        GroupLabel.Name = "Yf6j7"
        GroupLabel.Size = New System.Drawing.Size(40, 19)
        GroupLabel.TabIndex = 40126
        GroupLabel.Text = "Grubu"
        '
        'UserNameLabel
        '
        UserNameLabel.AutoSize = True
        UserNameLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        UserNameLabel.ForeColor = System.Drawing.Color.Black
        UserNameLabel.Location = New System.Drawing.Point(902, 619)
        UserNameLabel.Name = "Nr9l"
        UserNameLabel.Size = New System.Drawing.Size(97, 19)
        UserNameLabel.TabIndex = 40134
        UserNameLabel.Text = "Kullanıcı Ad"
        '
        'TaxNumberLabel
        '
        TaxNumberLabel.AutoSize = True
        TaxNumberLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        TaxNumberLabel.ForeColor = System.Drawing.Color.Black
        TaxNumberLabel.Location = New System.Drawing.Point(641, 619)
        TaxNumberLabel.Name = "Po7y"
        TaxNumberLabel.Size = New System.Drawing.Size(69, 19)
        TaxNumberLabel.TabIndex = 40133
        TaxNumberLabel.Text = "Vergi No"
        '
        'TaxOfficeLabel
        '
        TaxOfficeLabel.AutoSize = True
        TaxOfficeLabel.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        TaxOfficeLabel.ForeColor = System.Drawing.Color.Black
        TaxOfficeLabel.Location = New System.Drawing.Point(336, 619)
        TaxOfficeLabel.Name = "Ub1T"
        TaxOfficeLabel.Size = New System.Drawing.Size(100, 19)
        TaxOfficeLabel.TabIndex = 40132
        TaxOfficeLabel.Text = "Vergi Dairesi"
        '
        'UserNameTextBox
        '
        UserNameTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(111, Byte), Integer))
        UserNameTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        UserNameTextBox.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        UserNameTextBox.ForeColor = System.Drawing.Color.Red
        UserNameTextBox.Location = New System.Drawing.Point(1020, 621)
        UserNameTextBox.Name = "Oy6n"
        UserNameTextBox.Size = New System.Drawing.Size(164, 19)
        UserNameTextBox.TabIndex = 40131
        UserNameTextBox.TabStop = False
        UserNameTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TaxNumberTextBox
        '
        TaxNumberTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(111, Byte), Integer))
        TaxNumberTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        TaxNumberTextBox.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        TaxNumberTextBox.ForeColor = System.Drawing.Color.Red
        TaxNumberTextBox.Location = New System.Drawing.Point(733, 621)
        TaxNumberTextBox.Name = "Pw0u"
        TaxNumberTextBox.Size = New System.Drawing.Size(159, 19)
        TaxNumberTextBox.TabIndex = 40130
        TaxNumberTextBox.TabStop = False
        TaxNumberTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TaxOfficeTextBox
        '
        TaxOfficeTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(111, Byte), Integer))
        TaxOfficeTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        TaxOfficeTextBox.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        TaxOfficeTextBox.ForeColor = System.Drawing.Color.Red
        TaxOfficeTextBox.Location = New System.Drawing.Point(468, 621)
        TaxOfficeTextBox.Name = "Gh0m"
        TaxOfficeTextBox.Size = New System.Drawing.Size(100, 19)
        TaxOfficeTextBox.TabIndex = 40129
        TaxOfficeTextBox.TabStop = False
        TaxOfficeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'TaxOfficeLinePanel
        '
        TaxOfficeLinePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TaxOfficeLinePanel.Location = New System.Drawing.Point(342, 640)
        TaxOfficeLinePanel.Name = "Bt2N0"
        TaxOfficeLinePanel.Size = New System.Drawing.Size(226, 1)
        TaxOfficeLinePanel.TabIndex = 40249
        '
        'TaxNumberLinePanel
        '
        TaxNumberLinePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        TaxNumberLinePanel.Location = New System.Drawing.Point(647, 640)
        TaxNumberLinePanel.Name = "Kb7Q"
        TaxNumberLinePanel.Size = New System.Drawing.Size(249, 1)
        TaxNumberLinePanel.TabIndex = 40250
        '
        'UserNameLinePanel
        '
        UserNameLinePanel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UserNameLinePanel.Location = New System.Drawing.Point(906, 640)
        UserNameLinePanel.Name = "Tk3k"
        UserNameLinePanel.Size = New System.Drawing.Size(235, 1)
        UserNameLinePanel.TabIndex = 40251
        '
        'ProductPictureBox
        '
        ProductPictureBox.Image = CType(resources.GetObject("Uq8r5.Image"), System.Drawing.Image)
        ProductPictureBox.Location = New System.Drawing.Point(993, 108)
        ProductPictureBox.Name = "Uq8r5"
        ProductPictureBox.Size = New System.Drawing.Size(167, 158)
        ProductPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        ProductPictureBox.TabIndex = 91137
        ProductPictureBox.TabStop = False
        '
        'TitlePictureBox
        '
        TitlePictureBox.Image = CType(resources.GetObject("Ct8l.Image"), System.Drawing.Image)
        TitlePictureBox.Location = New System.Drawing.Point(422, 9)
        TitlePictureBox.Name = "Ct8l"
        TitlePictureBox.Size = New System.Drawing.Size(50, 50)
        TitlePictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        TitlePictureBox.TabIndex = 91138
        TitlePictureBox.TabStop = False
        '
        'ExtraButton
        '
        ExtraButton.BackColor = System.Drawing.Color.DarkRed
        ExtraButton.FlatAppearance.BorderSize = 0
        ExtraButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        ExtraButton.Font = New System.Drawing.Font("Cambria", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        ExtraButton.ForeColor = System.Drawing.Color.Green
        ExtraButton.Image = CType(resources.GetObject("Db57P.Image"), System.Drawing.Image)
        ExtraButton.Location = New System.Drawing.Point(14, 619)
        ExtraButton.Name = "Db57P"
        ExtraButton.Size = New System.Drawing.Size(38, 32)
        ExtraButton.TabIndex = 91253
        ExtraButton.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        ExtraButton.UseVisualStyleBackColor = False
        ExtraButton.Visible = False
        '
        'DatePicker
        '
        DatePicker.Font = New System.Drawing.Font("Cambria", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        DatePicker.Location = New System.Drawing.Point(72, 106)
        DatePicker.Name = "Xx1Y"
        DatePicker.Size = New System.Drawing.Size(100, 26)
        DatePicker.TabIndex = 91259
        '
        'VatHintLabel
        '
        VatHintLabel.AutoSize = True
        VatHintLabel.Font = New System.Drawing.Font("Cambria", 10.0!, System.Drawing.FontStyle.Bold)
        VatHintLabel.ForeColor = System.Drawing.Color.Navy
        VatHintLabel.Location = New System.Drawing.Point(392, 87)
        VatHintLabel.Name = "Ks3b"
        VatHintLabel.Size = New System.Drawing.Size(28, 17)
        VatHintLabel.TabIndex = 91260
        VatHintLabel.Text = "KDV"
        VatHintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        VatHintLabel.Visible = False
        '
        'PurchaseHintLabel
        '
        PurchaseHintLabel.AutoSize = True
        PurchaseHintLabel.Font = New System.Drawing.Font("Cambria", 10.0!, System.Drawing.FontStyle.Bold)
        PurchaseHintLabel.ForeColor = System.Drawing.Color.Navy
        PurchaseHintLabel.Location = New System.Drawing.Point(682, 78)
        PurchaseHintLabel.Name = "Ws5b"
        PurchaseHintLabel.Size = New System.Drawing.Size(28, 17)
        PurchaseHintLabel.TabIndex = 91261
        PurchaseHintLabel.Text = "Alım"
        PurchaseHintLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        PurchaseHintLabel.Visible = False
        '
        'TransactionForm
        '
        AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ClientSize = New System.Drawing.Size(1196, 653)
        Controls.Add(PurchaseHintLabel)
        Controls.Add(VatHintLabel)
        Controls.Add(ExtraButton)
        Controls.Add(TitlePictureBox)
        Controls.Add(ProductPictureBox)
        Controls.Add(CloseButton)
        Controls.Add(UserNameLinePanel)
        Controls.Add(HiddenTextBox1)
        Controls.Add(TaxNumberLinePanel)
        Controls.Add(HiddenTextBox2)
        Controls.Add(TaxOfficeLinePanel)
        Controls.Add(HiddenTextBox3)
        Controls.Add(TitleLabel)
        Controls.Add(UserNameLabel)
        Controls.Add(TaxNumberLabel)
        Controls.Add(TaxOfficeLabel)
        Controls.Add(UserNameTextBox)
        Controls.Add(TaxNumberTextBox)
        Controls.Add(TaxOfficeTextBox)
        Controls.Add(GroupLabel)
        Controls.Add(GroupTextBox)
        Controls.Add(StockQuantityTextBox)
        Controls.Add(ProductNameTextBox)
        Controls.Add(UnitAmountMaskedTextBox)
        Controls.Add(CurrencyLabel)
        Controls.Add(VatLabel)
        Controls.Add(VatTextBox)
        Controls.Add(PercentLabel)
        Controls.Add(TaxRateLabel)
        Controls.Add(TaxRateTextBox)
        Controls.Add(UpdateButton)
        Controls.Add(ProductsGrid)
        Controls.Add(PlanItemLabel)
        Controls.Add(QuantityUnitLabel)
        Controls.Add(PlanItemMaskedTextBox)
        Controls.Add(SaleTypeTextBox)
        Controls.Add(SaleTypeLabel)
        Controls.Add(StockQuantityLabel)
        Controls.Add(UnitComboBox)
        Controls.Add(UnitLabel)
        Controls.Add(SalePriceTextBox)
        Controls.Add(ProductNameLabel)
        Controls.Add(BarcodeLabel)
        Controls.Add(BarcodeMaskedTextBox)
        Controls.Add(SalePriceLabel)
        Controls.Add(ProductSearchGrid)
        Controls.Add(StockSearchGrid)
        Controls.Add(DatePicker)
        KeyPreview = True
        Name = "w8N7FiB"
        Text = "Ürün/Hizmet"
        CType(ProductsGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ProductSearchGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(StockSearchGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(ProductPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(TitlePictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)
        PerformLayout()

    End Sub

End Class
