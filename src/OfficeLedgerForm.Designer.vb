Partial Class OfficeLedgerForm

    Friend WithEvents OfficeComboBox As ComboBox
    Friend WithEvents BranchTextBox, ValueTextBox, OpeningTextBox, NumberTextBox As TextBox
    Friend WithEvents ResultsListBox As ListBox
    Friend WithEvents ModeLabel, NumberLabel As Label
    Friend WithEvents AddButton, EditButton, DeleteButton, BudgetButton, ClearButton, SortButton, SearchButton, ShowAllButton, FilterButton As Button

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        ModeLabel = New Label With {.Text = "صفحة الإضافة", .Location = New Point(12, 9), .Size = New Size(460, 20)}
        OfficeComboBox = New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList, .Location = New Point(100, 35), .Size = New Size(132, 21)}
        BranchTextBox = New TextBox With {.Location = New Point(340, 35), .Size = New Size(132, 20)}
        ValueTextBox = New TextBox With {.Location = New Point(100, 62), .Size = New Size(132, 20)}
        OpeningTextBox = New TextBox With {.Location = New Point(340, 62), .Size = New Size(132, 20)}
        ' Office, branch, value, opening: the label before each field, as NumberLabel is before NumberTextBox.
        For Each c In {(12, 38, "المكتب"), (252, 38, "الفرع"), (12, 65, "القيمة"), (252, 65, "الفتح")}
            Controls.Add(New Label With {.Text = c.Item3, .Location = New Point(c.Item1, c.Item2), .Size = New Size(80, 20)})
        Next
        NumberLabel = New Label With {.Text = "رقم القيد", .Location = New Point(12, 92), .Size = New Size(80, 20)}
        NumberTextBox = New TextBox With {.Location = New Point(100, 89), .Size = New Size(132, 20)}
        AddButton = New Button With {.Text = "إضافة", .Location = New Point(12, 118), .Size = New Size(86, 26)}
        EditButton = New Button With {.Text = "تعديل", .Location = New Point(104, 118), .Size = New Size(86, 26)}
        DeleteButton = New Button With {.Text = "حذف", .Location = New Point(196, 118), .Size = New Size(86, 26)}
        BudgetButton = New Button With {.Text = "الميزانية", .Location = New Point(288, 118), .Size = New Size(86, 26)}
        ClearButton = New Button With {.Text = "مسح", .Location = New Point(380, 118), .Size = New Size(86, 26)}
        SortButton = New Button With {.Text = "ترتيب", .Location = New Point(12, 150), .Size = New Size(86, 26)}
        SearchButton = New Button With {.Text = "بحث", .Location = New Point(104, 150), .Size = New Size(86, 26)}
        ShowAllButton = New Button With {.Text = "عرض الكل", .Location = New Point(196, 150), .Size = New Size(86, 26)}
        FilterButton = New Button With {.Text = "الإجماليات", .Location = New Point(288, 150), .Size = New Size(86, 26)}
        ResultsListBox = New ListBox With {.Location = New Point(12, 184), .Size = New Size(460, 200)}
        Controls.AddRange({ModeLabel, OfficeComboBox, BranchTextBox, ValueTextBox, OpeningTextBox, NumberLabel, NumberTextBox, AddButton, EditButton, DeleteButton, BudgetButton, ClearButton, SortButton, SearchButton, ShowAllButton, FilterButton, ResultsListBox})
        AddHandler AddButton.Click, AddressOf AddEntry_Click
        AddHandler EditButton.Click, AddressOf EditEntry_Click
        AddHandler DeleteButton.Click, AddressOf DeleteEntry_Click
        AddHandler BudgetButton.Click, AddressOf SetBudget_Click
        AddHandler ClearButton.Click, AddressOf Clear_Click
        AddHandler SortButton.Click, AddressOf SortList_Click
        AddHandler SearchButton.Click, AddressOf Search_Click
        AddHandler ShowAllButton.Click, AddressOf ShowAll_Click
        AddHandler FilterButton.Click, AddressOf Filter_Click
        ClientSize = New Size(484, 396)
        Text = "Yw1j"
    End Sub

End Class
