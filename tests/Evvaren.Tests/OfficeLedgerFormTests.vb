Imports System.IO
Imports System.Xml.XPath

''' <summary>
''' OfficeLedgerForm keeps its entries in ledger.xml beside the program. Each test starts from two entries and
''' puts the file back as it was. Opening stops at the hidden categories path, so the tests fill the
''' office list as LoadCategories would.
''' </summary>
Public Class OfficeLedgerFormTests
    Implements IDisposable

    ''' <summary>
    ''' The path comes from Eb30.LedgerFile, so the tests write the same file the form reads.
    ''' </summary>
    Private ReadOnly ledger As String = New Eb30.LedgerFile().FilePath
    ''' <summary>
    ''' Holds the file's earlier text, or Nothing when the file did not exist, so Dispose can
    ''' restore or delete it.
    ''' </summary>
    Private ReadOnly saved As String
    ''' <summary>
    ''' Two entries in the file's own shape. Entries counts nde elements and gives 2 for this text,
    ''' and several tests compare the file to it to show that nothing was written.
    ''' </summary>
    Private Const TwoEntries = "<LinkedList><nde><SNo>1</SNo><Date /><LastMod /><Bfro>Cairo</Bfro><fbr>North</fbr><mdny>500</mdny></nde>" &
        "<nde><SNo>2</SNo><Date /><LastMod /><Bfro>Alex</Bfro><fbr>South</fbr><mdny>-200</mdny></nde></LinkedList>"
    Private f As OfficeLedgerForm
    ''' <summary>
    ''' Holds the message box texts shown while opening, which OpeningStopsAtTheHiddenCategoriesPath
    ''' checks.
    ''' </summary>
    Private opening As List(Of String)

    Public Sub New()
        If File.Exists(ledger) Then saved = File.ReadAllText(ledger)
        File.WriteAllText(ledger, TwoEntries)
        ' As Ui.OpenScreen, keeping the message that opening shows.
        Dim main As New MainWindow()
        main.Show()
        opening = Ui.Answer(Sub() main.OfficeLedgerFormButton.PerformClick())
        f = Application.OpenForms.OfType(Of OfficeLedgerForm)().Last()
        ' Filled so that index 0 is "-", 1 is Cairo and 2 is Alex; Fill's office argument uses
        ' these indexes.
        f.OfficeComboBox.Items.AddRange({"-", "Cairo", "Alex"})
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        f.Close()
        MainWindow.Current.Close()
        If saved Is Nothing Then File.Delete(ledger) Else File.WriteAllText(ledger, saved)
    End Sub

    ''' <summary>Runs a click; each input box it opens gets the next answer, each message box is closed.</summary>
    Private Function Click(ByVal button As Button, ParamArray answers() As String) As List(Of String)
        ' Answers are handed out in the order the input boxes appear. A box beyond the answers
        ' given makes Dequeue throw inside the tick.
        Dim queue As New Queue(Of String)(answers)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   ' Input boxes are picked out as forms whose type is exactly
                                   ' Form, not a subclass. Message boxes are left to the separate
                                   ' timer in Ui.Answer.
                                   For Each box In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType() Is GetType(Form)).ToList()
                                       box.Controls.OfType(Of TextBox).First().Text = queue.Dequeue()
                                       box.Controls.OfType(Of Button).First(Function(b) b.Text = "OK").PerformClick()
                                   Next
                               End Sub
        timer.Start()
        Try
            Return Ui.Answer(Sub() button.PerformClick())
        Finally
            ' The timer is disposed even when the click throws, so no later tick answers a box in
            ' another test.
            timer.Dispose()
        End Try
    End Function

    Private Sub Fill(ByVal office As Integer, ByVal branch As String, ByVal value As String, ByVal opening As String)
        ' office indexes the list filled in the constructor, and an empty string leaves that field
        ' blank.
        f.OfficeComboBox.SelectedIndex = office : f.BranchTextBox.Text = branch : f.ValueTextBox.Text = value : f.OpeningTextBox.Text = opening
    End Sub

    Private Function Entries() As Integer
        ' Splitting on <nde> gives one more piece than there are entries: TwoEntries splits into 3
        ' pieces, giving 2.
        Return File.ReadAllText(ledger).Split({"<nde>"}, StringSplitOptions.None).Length - 1
    End Function

    <Fact>
    Public Sub OpeningStopsAtTheHiddenCategoriesPath()
        ' Opening showed exactly one message box, and the office list holds only the three items
        ' the constructor added.
        Assert.Contains("invalid expression", Assert.Single(opening))
        Assert.Equal(3, f.OfficeComboBox.Items.Count)
    End Sub

    <Fact>
    Public Sub AddStopsAtTheHiddenSubscriptionPath()
        Fill(1, "North", "300", "")
        ' With valid input the add reaches the save, which is expected to throw XPathException
        ' rather than show a box.
        Assert.Throws(Of XPathException)(Sub() Click(f.AddButton))
        ' An opening amount passes the number check as a value does.
        Fill(1, "North", "", "100")
        Assert.Throws(Of XPathException)(Sub() Click(f.AddButton))
        ' Neither failed add changes the file.
        Assert.Equal(TwoEntries, File.ReadAllText(ledger))
    End Sub

    <Fact>
    Public Sub AddRefusesEachMistake()
        ' Each tuple holds an office index, branch, value, opening and part of the expected
        ' message. The cases are no office, a blank branch, neither amount, both amounts, and text
        ' in either amount; each is refused with a single message box.
        For Each c In {(0, "North", "300", "", "اسم المكتب"), (1, " ", "300", "", "فرع"), (1, "North", "", "", "وصف"),
                       (1, "North", "300", "100", "اكثر من وصف"), (1, "North", "abc", "", "الرقم الحسابي"), (1, "North", "", "abc", "الرقم الحسابي")}
            Fill(c.Item1, c.Item2, c.Item3, c.Item4)
            Assert.Contains(c.Item5, Assert.Single(Click(f.AddButton)))
        Next
        Assert.Equal(TwoEntries, File.ReadAllText(ledger))
    End Sub

    <Fact>
    Public Sub EditLoadsTheEntryThenSavingStopsAtTheHiddenSubscriptionPath()
        f.NumberTextBox.Text = "2"
        ' Edit first asks for a confirmation word in an input box. This answer loads entry 2 into
        ' the fields and shows no message box.
        Assert.Empty(Click(f.EditButton, "تعديل"))
        Assert.Equal("يتم الآن تعديل بيانات رقم 2", f.ModeLabel.Text)
        Assert.Equal({"Alex", "South", "-200", ""}, {f.OfficeComboBox.SelectedItem, f.BranchTextBox.Text, f.ValueTextBox.Text, f.OpeningTextBox.Text})
        ' While an entry is being edited, the number box and the add, delete and filter buttons
        ' are disabled. Or over these four Booleans is False only when all four are.
        Assert.False(f.NumberTextBox.Enabled Or f.AddButton.Enabled Or f.DeleteButton.Enabled Or f.FilterButton.Enabled)
        f.BranchTextBox.Text = "East"
        ' A second Edit click saves the change; the save is expected to throw, first with a value
        ' and then with only an opening amount.
        Assert.Throws(Of XPathException)(Sub() Click(f.EditButton))
        f.ValueTextBox.Text = "" : f.OpeningTextBox.Text = "100"
        Assert.Throws(Of XPathException)(Sub() Click(f.EditButton))
        Assert.Equal(TwoEntries, File.ReadAllText(ledger))
    End Sub

    <Fact>
    Public Sub EditRefusesABadNumberOrAnotherWord()
        f.NumberTextBox.Text = "x"
        Assert.Contains("رقم القيد", Assert.Single(Click(f.EditButton)))
        f.NumberTextBox.Text = "1"
        ' A different word cancels with one message, leaving the fields empty and the number box
        ' enabled.
        Assert.Contains("لم يتم تأكيد عملية التعديل", Assert.Single(Click(f.EditButton, "لا")))
        Assert.True(f.NumberTextBox.Enabled)
        Assert.Equal("", f.BranchTextBox.Text)
    End Sub

    <Fact>
    Public Sub DeleteStopsAtTheHiddenSubscriptionPath()
        f.NumberTextBox.Text = "1"
        Assert.Throws(Of XPathException)(Sub() Click(f.DeleteButton, "حذف"))
        ' The file still holds both entries after the failed delete.
        Assert.Equal(2, Entries())
    End Sub

    <Fact>
    Public Sub DeleteRefusesABadNumberOrAnotherWord()
        f.NumberTextBox.Text = "x"
        Assert.Contains("رقم القيد", Assert.Single(Click(f.DeleteButton)))
        f.NumberTextBox.Text = "1"
        Assert.Contains("لم يتم تأكيد حذف القيد", Assert.Single(Click(f.DeleteButton, "لا")))
        Assert.Equal(2, Entries())
    End Sub

    <Fact>
    Public Sub SetBudgetStopsAtTheHiddenBudgetPathAndRefusesText()
        ' Text in place of a budget gives one message box, while a number goes on to throw.
        Assert.Single(Click(f.BudgetButton, "abc"))
        Assert.Throws(Of XPathException)(Sub() Click(f.BudgetButton, "100"))
        Assert.Equal(TwoEntries, File.ReadAllText(ledger))
    End Sub

    <Fact>
    Public Sub SortSearchAndShowAllStopAtTheHiddenEntriesPath()
        For Each b In {f.SortButton, f.SearchButton, f.ShowAllButton}
            Assert.Throws(Of XPathException)(Sub() Click(b))
        Next
    End Sub

    <Fact>
    Public Sub FilterStopsAtTheHiddenEntriesPathAndRefusesBadFilters()
        ' A non-number and a negative filter are each refused with one message, while 5 goes on to
        ' throw.
        Assert.Single(Click(f.FilterButton, "abc"))
        Assert.Single(Click(f.FilterButton, "-5"))
        Assert.Throws(Of XPathException)(Sub() Click(f.FilterButton, "5"))
    End Sub

    <Fact>
    Public Sub ClearEmptiesTheFields()
        Fill(2, "South", "1", "2")
        f.NumberTextBox.Text = "1"
        f.ResultsListBox.Items.Add("x")
        ' Clear shows no message, selects the first office item, and empties the fields, the
        ' number box and the results list.
        Assert.Empty(Click(f.ClearButton))
        Assert.Equal(0, f.OfficeComboBox.SelectedIndex)
        Assert.Equal("", f.BranchTextBox.Text & f.ValueTextBox.Text & f.OpeningTextBox.Text & f.NumberTextBox.Text)
        Assert.Empty(f.ResultsListBox.Items)
    End Sub

End Class
