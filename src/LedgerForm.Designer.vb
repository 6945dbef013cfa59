Partial Public Class LedgerForm

    Friend WithEvents Action_Btn, Save_Btn, CustomerSelectCmd As Button
    Friend WithEvents Code_Txt, Name_Txt, Alias_Txt, CreditLimit_Txt, Cr_Days_Txt, Phone_Txt, Email_Txt, CustomerCode_Txt, Customer_Txt, NextField_Txt, Vat_G_Cr As TextBox
    Friend WithEvents ComboBox1 As ComboBox
    Friend WithEvents Customer_Grid As DataGridView
    Friend WithEvents PictureBox1, PictureBox2 As PictureBox
    Friend WithEvents OpenFileDialog1 As OpenFileDialog

    Public Sub New()
        Helper.WindowFit = New AjustFenetre()
        Helper.MainWindow = MainWindow.Current
        Helper.Data = New Db()
        Helper.Connections = New Db()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Code_Txt = New TextBox With {.Location = New Point(110, 12), .Size = New Size(80, 20)}
        Name_Txt = New TextBox With {.Location = New Point(110, 38), .Size = New Size(250, 20)}
        Alias_Txt = New TextBox With {.Location = New Point(110, 64), .Size = New Size(250, 20)}
        ComboBox1 = New ComboBox With {.Location = New Point(110, 90), .Size = New Size(250, 21)}
        Vat_G_Cr = New TextBox With {.Location = New Point(110, 116), .Size = New Size(100, 20)}
        Customer_Txt = New TextBox With {.Location = New Point(110, 142), .Size = New Size(160, 20)}
        CustomerCode_Txt = New TextBox With {.Location = New Point(320, 142), .Size = New Size(60, 20)}
        CustomerSelectCmd = New Button With {.Text = "...", .Location = New Point(390, 141), .Size = New Size(30, 22)}
        Customer_Grid = New DataGridView With {.Location = New Point(110, 168), .Size = New Size(360, 100), .SelectionMode = DataGridViewSelectionMode.FullRowSelect}
        CreditLimit_Txt = New TextBox With {.Location = New Point(110, 274), .Size = New Size(100, 20)}
        Cr_Days_Txt = New TextBox With {.Location = New Point(110, 300), .Size = New Size(100, 20)}
        Phone_Txt = New TextBox With {.Location = New Point(110, 326), .Size = New Size(150, 20)}
        Email_Txt = New TextBox With {.Location = New Point(110, 352), .Size = New Size(250, 20)}
        NextField_Txt = New TextBox With {.Location = New Point(110, 378), .Size = New Size(250, 20)}
        PictureBox1 = New PictureBox With {.Location = New Point(480, 32), .Size = New Size(120, 120), .BorderStyle = BorderStyle.FixedSingle}
        PictureBox2 = New PictureBox With {.Location = New Point(480, 180), .Size = New Size(120, 120), .BorderStyle = BorderStyle.FixedSingle}
        ' A label before each field, and above each picture (a click picks it, a double-click clears it).
        For Each c In {(Code_Txt, "Code"), (Name_Txt, "Name"), (Alias_Txt, "Alias"), (ComboBox1, "Group"), (Vat_G_Cr, "VAT"), (Customer_Txt, "Customer"), (CustomerCode_Txt, "Code"),
                       (CreditLimit_Txt, "Credit limit"), (Cr_Days_Txt, "Credit days"), (Phone_Txt, "Phone"), (Email_Txt, "E-mail"), (NextField_Txt, "Next field")}
            Controls.Add(New Label With {.Text = c.Item2, .Location = New Point(c.Item1.Left - If(c.Item1 Is CustomerCode_Txt, 44, 98), c.Item1.Top + 3), .Size = New Size(If(c.Item1 Is CustomerCode_Txt, 40, 94), 17)})
        Next
        Controls.Add(New Label With {.Text = "Picture 1", .Location = New Point(480, 12), .Size = New Size(120, 17)})
        Controls.Add(New Label With {.Text = "Picture 2", .Location = New Point(480, 160), .Size = New Size(120, 17)})
        Save_Btn = New Button With {.Text = "Save", .Location = New Point(110, 408), .Size = New Size(90, 28)}
        Action_Btn = New Button With {.Text = "Delete", .Location = New Point(210, 408), .Size = New Size(90, 28)}
        OpenFileDialog1 = New OpenFileDialog()
        Controls.AddRange({Code_Txt, Name_Txt, Alias_Txt, ComboBox1, Vat_G_Cr, Customer_Txt, CustomerCode_Txt, CustomerSelectCmd, Customer_Grid, CreditLimit_Txt, Cr_Days_Txt, Phone_Txt, Email_Txt, NextField_Txt, PictureBox1, PictureBox2, Save_Btn, Action_Btn})
        For Each t In {Code_Txt, Name_Txt, Alias_Txt, Customer_Txt, CustomerCode_Txt, CreditLimit_Txt, Cr_Days_Txt, Phone_Txt, Email_Txt, NextField_Txt}
            AddHandler t.KeyPress, AddressOf TextBox_KeyPress
            AddHandler t.Enter, AddressOf TextBox_Enter
            AddHandler t.Leave, AddressOf TextBox_Leave
        Next
        AddHandler Action_Btn.Click, AddressOf ActionButton_Click
        AddHandler ComboBox1.SelectedValueChanged, AddressOf ComboBox1_SelectedValueChanged
        AddHandler ComboBox1.Click, AddressOf ComboBox1_Click
        AddHandler PictureBox1.Click, AddressOf PictureBox1_Click
        AddHandler PictureBox2.Click, AddressOf PictureBox2_Click
        AddHandler PictureBox1.DoubleClick, AddressOf PictureBox1_DoubleClick
        AddHandler PictureBox2.DoubleClick, AddressOf PictureBox2_DoubleClick
        AddHandler Name_Txt.Leave, AddressOf Name_Txt_Leave
        AddHandler Name_Txt.Click, AddressOf Name_Txt_Click
        AddHandler Name_Txt.TextChanged, AddressOf Name_Txt_TextChanged
        AddHandler Name_Txt.Validating, AddressOf Name_Txt_Validating
        AddHandler CreditLimit_Txt.Leave, AddressOf CreditLimit_Txt_Leave
        AddHandler CreditLimit_Txt.Click, AddressOf CreditLimit_Txt_Click
        AddHandler Cr_Days_Txt.Leave, AddressOf Cr_Days_Txt_Leave
        AddHandler Cr_Days_Txt.Click, AddressOf Cr_Days_Txt_Click
        AddHandler Phone_Txt.Leave, AddressOf Phone_Txt_Leave
        AddHandler Email_Txt.Leave, AddressOf Email_Txt_Leave
        AddHandler Activated, AddressOf Form_Activated
        AddHandler Deactivate, AddressOf Form_Deactivate
        AddHandler KeyDown, AddressOf Form_KeyDown
        AddHandler Load, AddressOf Form_Load
        AddHandler FormClosing, AddressOf Form_FormClosing
        KeyPreview = True
        ClientSize = New Size(620, 448)
        Text = "Ledger account"
    End Sub

End Class
