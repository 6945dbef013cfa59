<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MainWindow
    Inherits System.Windows.Forms.Form

    Friend WithEvents MemberRoomFormButton As Button
    Friend WithEvents TransactionFormButton As Button
    Friend WithEvents OfficeLedgerFormButton As Button
    Friend WithEvents LedgerFormButton As Button
    Friend WithEvents Data_PasienButton As Button
    Friend WithEvents DocumentationTouteCompilationButton As Button
    Friend ႩႼ, ႭႩ, ႰႩ, ႭႳ, ႩႥ, ႥႩ, ႥႭ As Button

    Private Sub InitializeComponent()
        MemberRoomFormButton = New Button With {.Text = "Member and room", .Location = New Point(12, 12), .Size = New Size(260, 30)}
        TransactionFormButton = New Button With {.Text = "Transactions", .Location = New Point(12, 48), .Size = New Size(260, 30)}
        OfficeLedgerFormButton = New Button With {.Text = "Office ledger", .Location = New Point(12, 84), .Size = New Size(260, 30)}
        LedgerFormButton = New Button With {.Text = "Ledger account", .Location = New Point(12, 120), .Size = New Size(260, 30)}
        Data_PasienButton = New Button With {.Text = "Patients", .Location = New Point(12, 156), .Size = New Size(260, 30)}
        DocumentationTouteCompilationButton = New Button With {.Text = "Compilations", .Location = New Point(12, 192), .Size = New Size(260, 30)}
        Dim functions = New Button(6) {}
        For i = 0 To 6
            functions(i) = New Button With {.Text = CStr(i + 1), .Location = New Point(12 + i * 37, 234), .Size = New Size(35, 25)}
        Next
        ႩႼ = functions(0) : ႭႩ = functions(1) : ႰႩ = functions(2) : ႭႳ = functions(3)
        ႩႥ = functions(4) : ႥႩ = functions(5) : ႥႭ = functions(6)
        Controls.AddRange({MemberRoomFormButton, TransactionFormButton, OfficeLedgerFormButton, LedgerFormButton, Data_PasienButton, DocumentationTouteCompilationButton})
        Controls.AddRange(functions)
        ClientSize = New Size(284, 271)
        Text = "Evvaren"
    End Sub

End Class
