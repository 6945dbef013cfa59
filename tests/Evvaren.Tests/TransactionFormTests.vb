Imports System.Reflection

''' <summary>The transaction screen, opened from the main window and used as a user does.</summary>
Public Class TransactionFormTests
    Implements IDisposable

    Private ReadOnly f As TransactionForm

    Public Sub New()
        ' The screen writes and reads its dates day first (dd/MM/yyyy), as on its users' machines.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("en-GB")
        Db.ApplySchema()
        Cleanup()
        Db.Execute("INSERT INTO ÁrvoreDoPrograma(IDNIVEL, TITULO_MODULO) VALUES (9001, 'ZZ A'), (9002, 'ZZ B')")
        f = Ui.OpenScreen(Of TransactionForm)(Function(m) m.TransactionFormButton)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
        Db.ApplySchema()
        Cleanup()
    End Sub

    Private Shared Sub Cleanup()
        Db.Execute("DELETE FROM ÁrvoreDoPrograma WHERE IDNIVEL >= 9000 OR TITULO_MODULO LIKE 'ZZ%'; DELETE FROM Exercicios WHERE IDEXERCICIO >= 9000; DELETE FROM tblBKK WHERE bg = 'ZZtest';" &
              "DELETE FROM tblcustomer WHERE id_customer >= 9000; DELETE FROM tblbarang WHERE id_barang >= 9000; DELETE FROM Akun WHERE kode_akun >= 9000")
    End Sub

    Private Shared Sub Raise(ByVal c As Object, ByVal name As String, ByVal e As EventArgs)
        c.GetType().GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    ''' <summary>
    ''' A double-click on a grid's cell that leaves no row selected (its second click with Ctrl): Mono's
    ''' OnCellDoubleClick selects the row first, so the form's handler is called as the grid calls it.
    ''' </summary>
    Private Sub DoubleClicked(ByVal grid As DataGridView, ByVal handler As String)
        f.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {grid, New DataGridViewCellEventArgs(1, 0)})
    End Sub

    <Fact>
    Public Sub OpensWithTodayTheTypesTheGridAndTheNextCounter()
        Dim today = Date.Today.ToString("dd/MM/yyyy")
        Assert.Equal({today, today}, {f.txtDate.Text, f.txtArrivalDate.Text})
        Assert.Equal(0, f.cmbTransactionType.SelectedIndex)
        Assert.Equal(11, f.dgvTransactions.ColumnCount)
        Assert.Equal((Db.ReadInteger("SELECT MAX(IDNIVEL) FROM ÁrvoreDoPrograma") + 1).ToString(), f.txtCounter.Text)
    End Sub

    <Fact>
    Public Sub PicksAModuleAndAnExerciseFromTheirLists()
        Db.Execute("INSERT INTO Exercicios VALUES (9001, 'ZZ Latihan', '2026-01-02')")
        Raise(f.txtModuleTitle, "OnEnter", EventArgs.Empty)
        f.dgvModules.ClearSelection()
        DoubleClicked(f.dgvModules, "cellDoubleClick")
        Assert.Equal("", f.txtModuleId.Text)
        Dim row = f.dgvModules.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "9002")
        row.Selected = True
        Raise(f.dgvModules, "OnCellDoubleClick", New DataGridViewCellEventArgs(1, row.Index))
        Assert.Equal({"9002", "ZZ B"}, {f.txtModuleId.Text, f.txtModuleTitle.Text})
        Assert.False(f.dgvModules.Visible)

        Raise(f.txtExercise, "OnGotFocus", EventArgs.Empty)
        Assert.True(f.dgvExercises.Visible)
        ' With no row selected, neither a double-click nor Enter picks one, and the list stays open.
        f.dgvExercises.ClearSelection()
        DoubleClicked(f.dgvExercises, "dgvExercises_CellDoubleClick")
        Raise(f.dgvExercises, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.True(f.dgvExercises.Visible)
        f.dgvExercises.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "9001").Selected = True
        Raise(f.dgvExercises, "OnKeyDown", New KeyEventArgs(Keys.Enter))
        Assert.Equal({"9001", "ZZ Latihan"}, {f.txtExerciseId.Text, f.txtExerciseTitle.Text})
        Assert.False(f.dgvExercises.Visible)

        ' Typing a search text stops at the hidden WHERE clause around it (TransactionForm.Lists.vb:149).
        f.txtModuleTitle.Text = "Modul"
        Assert.Throws(Of TargetInvocationException)(Sub() Raise(f.txtModuleTitle, "OnKeyUp", New KeyEventArgs(Keys.M)))
    End Sub

    <Fact>
    Public Sub ComputesTheBalanceAndTakesOnlyDigits()
        f.txtDebit.Text = "1000"
        f.txtCredit.Text = "250"
        Assert.Equal("750.00", f.txtBalance.Text)
        ' A minus typed first, as the key filter allows, counts as 0 until its digits follow.
        f.txtDebit.Text = "-"
        Assert.Equal("-250.00", f.txtBalance.Text)
        Dim letter As New KeyPressEventArgs("a"c), digit As New KeyPressEventArgs("5"c)
        Raise(f.txtCredit, "OnKeyPress", letter)
        Raise(f.txtCredit, "OnKeyPress", digit)
        Assert.True(letter.Handled)
        Assert.False(digit.Handled)
    End Sub

    <Fact>
    Public Sub ShowsTheDueFieldsByTransactionType()
        For Each pair In {(3, False), (2, True), (0, False), (5, True)}
            f.cmbTransactionType.SelectedIndex = pair.Item1
            Raise(f.cmbTransactionType, "OnSelectionChangeCommitted", EventArgs.Empty)
            Assert.Equal(pair.Item2, f.n1K2MgH.Visible)
            Assert.Equal(pair.Item2, f.txtArrivalDate.Visible)
        Next
    End Sub

    ''' <summary>A record opened from the expense grid (Aa0o) turns the save button to the update path.</summary>
    Private Sub OpenForUpdate()
        f.dgvExpenses.Rows.Add(9001)
        f.dgvExpenses.Rows(0).Selected = True
        ' Aa0o stops at a hidden member (TransactionForm.Lists.vb:201), after it has set the button.
        Assert.Throws(Of TargetInvocationException)(Sub() Raise(f.dgvExpenses, "OnKeyDown", New KeyEventArgs(Keys.Enter)))
        Assert.NotEqual("SIMPAN", f.btnSave.Text)
    End Sub

    <Fact>
    Public Sub SavesCashAndBankTransactionsOnTheUpdatePath()
        OpenForUpdate()
        f.Text = "ZZtest"
        For Each t In {(0, "701", "kas"), (1, "702", "bank_masuk")}
            f.cmbTransactionType.SelectedIndex = t.Item1
            f.txtVoucherNo.Text = t.Item2 : f.txtModuleTitle.Text = "Kas O'Neil" : f.txtDebit.Text = "1500" : f.txtCredit.Text = "100" : f.btnSave.Text = ""
            Dim texts = Ui.Answer(Sub() f.btnSave.PerformClick())
            Assert.Contains("Sukses menambah data kas", texts(0))
            ' The totals stop at the journal insert: 11 columns, 5 values (TransactionForm.CashBank.vb:23).
            Assert.Contains("INSERT", texts(1).ToUpper())
            ' The description keeps its quote; the balance (1,400) is stored whole.
            Assert.Equal(1, Db.ReadInteger("SELECT COUNT(*) FROM tblBKK WHERE bg = 'ZZtest' AND posisi = '" & t.Item2 & "' AND kode_jurnal = '" & t.Item3 & "' AND ket = 'Kas O''Neil' AND kurs = '1400'"))
            Assert.Equal(" menambahkan data transaksi kas No Bukti : " & t.Item2, Db.ReadText("SELECT keterangan FROM tblhistory"))
        Next
        Assert.True(f.dgvTransactions.Rows.Cast(Of DataGridViewRow).Any(Function(r) CStr(r.Cells(0).Value) = "702"))

        ' The mistakes the update path checks.
        f.btnSave.Text = "" : f.txtDate.Text = ""
        Assert.Contains("Tanggal tidak boleh kosong...", Assert.Single(Ui.Answer(Sub() f.btnSave.PerformClick())))
        f.txtDate.Text = "31/02/2026"
        Assert.Contains("'Date'", Assert.Single(Ui.Answer(Sub() f.btnSave.PerformClick())))
        f.txtDate.Text = "01/02/2026" : f.txtBalance.Text = "NaN"
        Assert.Contains("Tidak ada saldo...", Assert.Single(Ui.Answer(Sub() f.btnSave.PerformClick())))
        Assert.Equal(2, Db.ReadInteger("SELECT COUNT(*) FROM tblBKK WHERE bg = 'ZZtest'"))
    End Sub

    <Fact>
    Public Sub SaveOnTheNewPathStopsAtAHiddenMember()
        ' TransactionForm.SaveNew.vb:37: the statement runs through a hidden member of the data object.
        f.txtBalance.Text = "5"
        Assert.Single(Ui.Answer(Sub() f.btnSave.PerformClick()))
        Assert.Equal("SIMPAN", f.btnSave.Text)
        ' A date left empty is reported, as the other failures of the save are.
        f.txtDate.Text = ""
        Assert.Contains("'Date'", Assert.Single(Ui.Answer(Sub() f.btnSave.PerformClick())))
    End Sub

    <Fact>
    Public Sub DeleteAsksFirst()
        Dim texts = Ui.Answer(Sub() f.btnDelete.PerformClick())
        Assert.Contains("Ep1c date?", Assert.Single(texts))
    End Sub

    <Fact>
    Public Sub ExpenseListStopsAtSqlServerOnlyText()
        ' TransactionForm.Expenses.vb:7: convert(Varchar, ..., 106) runs on SQL Server only.
        Assert.ThrowsAny(Of Exception)(Sub() f.dcDate.Value = New Date(2026, 3, 4))
        Assert.Equal("04/Mar/2026", f.txtExpenseFromDate.Text)
    End Sub

    <Fact>
    Public Sub PicksTheSaleCustomerAndItem()
        Db.Execute("INSERT INTO tblcustomer VALUES (9001, 'ZZ Budi', 'Jl. Mawar 1'); INSERT INTO tblbarang VALUES (9001, 'ZZ Gula', 12500, 40)")
        Raise(f.dgv_cust, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal({"9001", "ZZ Budi", "Jl. Mawar 1"}, {f.txt_id.Text, f.txt_custname.Text, f.txt_info.Text})

        Raise(f.dgv_barang, "OnDoubleClick", EventArgs.Empty)
        Assert.Equal({"9001", "ZZ Gula", "12500", "40"}, {f.txt_nama_barang.Text, f.txt_nama.Text, f.txt_price.Text, f.txt_sisa.Text})

        ' The sale's own statement is hidden: saving stops at the first hidden parameter name (TransactionForm.Sale.vb:50), and without a price it is refused.
        f.txt_nota.Text = "5"
        Assert.Single(Ui.Answer(Sub() f.btnAdd.PerformClick()))
        f.txt_price.Clear()
        Assert.Single(Ui.Answer(Sub() f.btnAdd.PerformClick()))
    End Sub

    <Fact>
    Public Sub OpensTheAccountDialogWithF3AndF1()
        Db.Execute("INSERT INTO Akun VALUES (9001, 'ZZ Kas'), (9002, 'ZZ Bank')")
        Dim shown As New List(Of String)
        Dim closer As New Timer With {.Interval = 50}
        AddHandler closer.Tick, Sub()
                                    For Each d In Application.OpenForms.OfType(Of TransactionForm.AkunDialog).Where(Function(x) x.Visible).ToList()
                                        shown.Add(d.InputcomboboxAkun.Text) : d.Close()
                                    Next
                                End Sub
        closer.Start()
        f.Activate() : f.txtModuleTitle.Focus()
        Raise(f, "OnKeyUp", New KeyEventArgs(Keys.F3))
        Raise(f.txtModuleTitle, "OnEnter", EventArgs.Empty)
        f.Activate() : f.txtModuleTitle.Focus()
        f.dgvModules.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "9002").Selected = True
        Raise(f, "OnKeyUp", New KeyEventArgs(Keys.F1))
        closer.Stop()
        Assert.True(2 = shown.Count, String.Join(";", shown))
        Assert.Equal("ZZ Bank", shown(1))
    End Sub

    ''' <summary>Runs an action; the module dialog it shows is read, filled with the texts and confirmed. Returns what it showed.</summary>
    Private Shared Function AnswerModule(ByVal action As Action, ByVal ParamArray texts() As String) As List(Of String)
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each d In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Text = "Módulo" AndAlso x.Visible).ToList()
                                   Dim boxes = d.Controls.OfType(Of TextBox).ToList()
                                   shown.AddRange(boxes.Select(Function(b) b.Text))
                                   For i = 0 To 2 : boxes(i).Text = texts(i) : Next
                                   d.AcceptButton.PerformClick()
                               Next
                           End Sub
        t.Start()
        action()
        t.Stop()
        Return shown
    End Function

    <Fact>
    Public Sub F3InTheModuleListAddsAModule()
        Raise(f.txtModuleTitle, "OnEnter", EventArgs.Empty)
        Dim shown = AnswerModule(Sub() Raise(f.dgvModules, "OnKeyDown", New KeyEventArgs(Keys.F3)), "ZZ Novo", "7", "M07")
        Assert.Equal({"", "", ""}, shown)
        Assert.Equal(1, Db.ReadInteger("SELECT COUNT(*) FROM ÁrvoreDoPrograma WHERE TITULO_MODULO = 'ZZ Novo' AND IDMOD = 7 AND CÓDIGO = 'M07'"))
    End Sub

    <Fact>
    Public Sub F1InTheModuleListEditsTheSelectedModule()
        Raise(f.txtModuleTitle, "OnEnter", EventArgs.Empty)
        f.dgvModules.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = "9002").Selected = True
        Dim shown = AnswerModule(Sub() Raise(f.dgvModules, "OnKeyDown", New KeyEventArgs(Keys.F1)), "ZZ B2", "8", "M08")
        Assert.Equal({"ZZ B", "", ""}, shown)
        Assert.Equal("ZZ B2|8|M08", Db.ReadText("SELECT TITULO_MODULO || '|' || IDMOD || '|' || CÓDIGO FROM ÁrvoreDoPrograma WHERE IDNIVEL = 9002"))
        Assert.Equal("ZZ A", Db.ReadText("SELECT TITULO_MODULO FROM ÁrvoreDoPrograma WHERE IDNIVEL = 9001"))
    End Sub

    <Fact>
    Public Sub EscapeCloses()
        Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Escape))
        Assert.False(f.Visible)
    End Sub

End Class
