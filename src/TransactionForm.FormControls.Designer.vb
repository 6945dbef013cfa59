Partial Class TransactionForm
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label5 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents TextBox15 As TextBox
    Friend WithEvents Label34 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents TextBox14 As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents mtxtstatus As MaskedTextBox
    Friend WithEvents txtid As TextBox
    Friend WithEvents txtnama As TextBox
    Friend WithEvents TabPage4 As DataGridView
    Friend WithEvents TabPage1 As Panel
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents LabelInfo1 As Label
    Friend WithEvents LabelInfo2 As Label
    Friend WithEvents MaskedTextBoxInput1 As MaskedTextBox
    Friend WithEvents TextBoxInput1 As TextBox
    Friend WithEvents LabelInfo3 As Label
    Friend WithEvents ComboBoxInput1 As ComboBox
    Friend WithEvents LabelInfo4 As Label
    Friend WithEvents MaskedTextBoxInput2 As MaskedTextBox
    Friend WithEvents LabelInfo5 As Label
    Friend WithEvents DataGridViewList1 As DataGridView
    Friend WithEvents ButtonAction1 As Button
    Friend WithEvents TextBoxInput2 As TextBox
    Friend WithEvents DataGridViewList2 As DataGridView
    Friend WithEvents TextBoxInput3 As TextBox
End Class
