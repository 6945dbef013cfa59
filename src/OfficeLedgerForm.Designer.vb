Partial Class OfficeLedgerForm

    Friend WithEvents Yk6j As ComboBox
    Friend WithEvents g5E7, Wj27, m2G6, Pi3n As TextBox
    Friend WithEvents b8GN As ListBox
    Friend WithEvents Dx98, i7L1 As Label
    Friend WithEvents He41, EditButton, o5S1, b9ZQ, o5B8, Ns4x, r8RD, o3GE, n9PF As Button

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Dx98 = New Label With {.Text = "صفحة الإضافة", .Location = New Point(12, 9), .Size = New Size(460, 20)}
        Yk6j = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(100, 35), .Size = New Size(132, 21)}
        g5E7 = New TextBox With {.Location = New Point(340, 35), .Size = New Size(132, 20)}
        Wj27 = New TextBox With {.Location = New Point(100, 62), .Size = New Size(132, 20)}
        m2G6 = New TextBox With {.Location = New Point(340, 62), .Size = New Size(132, 20)}
        ' Office, branch, value, opening: the label before each field, as i7L1 is before Pi3n.
        For Each c In {(12, 38, "المكتب"), (252, 38, "الفرع"), (12, 65, "القيمة"), (252, 65, "الفتح")}
            Controls.Add(New Label With {.Text = c.Item3, .Location = New Point(c.Item1, c.Item2), .Size = New Size(80, 20)})
        Next
        i7L1 = New Label With {.Text = "رقم القيد", .Location = New Point(12, 92), .Size = New Size(80, 20)}
        Pi3n = New TextBox With {.Location = New Point(100, 89), .Size = New Size(132, 20)}
        He41 = New Button With {.Text = "إضافة", .Location = New Point(12, 118), .Size = New Size(86, 26)}
        EditButton = New Button With {.Text = "تعديل", .Location = New Point(104, 118), .Size = New Size(86, 26)}
        o5S1 = New Button With {.Text = "حذف", .Location = New Point(196, 118), .Size = New Size(86, 26)}
        b9ZQ = New Button With {.Text = "الميزانية", .Location = New Point(288, 118), .Size = New Size(86, 26)}
        o5B8 = New Button With {.Text = "مسح", .Location = New Point(380, 118), .Size = New Size(86, 26)}
        Ns4x = New Button With {.Text = "ترتيب", .Location = New Point(12, 150), .Size = New Size(86, 26)}
        r8RD = New Button With {.Text = "بحث", .Location = New Point(104, 150), .Size = New Size(86, 26)}
        o3GE = New Button With {.Text = "عرض الكل", .Location = New Point(196, 150), .Size = New Size(86, 26)}
        n9PF = New Button With {.Text = "الإجماليات", .Location = New Point(288, 150), .Size = New Size(86, 26)}
        b8GN = New ListBox With {.Location = New Point(12, 184), .Size = New Size(460, 200)}
        Controls.AddRange({Dx98, Yk6j, g5E7, Wj27, m2G6, i7L1, Pi3n, He41, EditButton, o5S1, b9ZQ, o5B8, Ns4x, r8RD, o3GE, n9PF, b8GN})
        AddHandler He41.Click, AddressOf AddEntry_Click
        AddHandler EditButton.Click, AddressOf EditEntry_Click
        AddHandler o5S1.Click, AddressOf DeleteEntry_Click
        AddHandler b9ZQ.Click, AddressOf SetBudget_Click
        AddHandler o5B8.Click, AddressOf Clear_Click
        AddHandler Ns4x.Click, AddressOf SortList_Click
        AddHandler r8RD.Click, AddressOf Search_Click
        AddHandler o3GE.Click, AddressOf ShowAll_Click
        AddHandler n9PF.Click, AddressOf Filter_Click
        ClientSize = New Size(484, 396)
        Text = "Yw1j"
    End Sub

End Class
