' Handles the ledger form's actions over the XML document held by Ledger: setting a saved budget,
' sorting and searching entries by a numeric field, filtering totals, clearing the inputs and
' filling the category list on load. All reads go through XPath queries on Ledger.Document, and
' results are written as text lines to ResultsListBox. ShowEntries lists the entries that match
' the item chosen in OfficeComboBox and sets ListedCount; SortList_Click and Search_Click call it
' first. ShowTotals sums amounts for a filter, redraws the totals and returns the expense total,
' which SetBudget_Click compares with the old and new budget. Budget changes are saved straight to
' Ledger.FilePath.
Imports System.Xml

Partial Public Class OfficeLedgerForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of entries the last ShowEntries call added to ResultsListBox, not counting its
    ''' heading line; it is reset to 0 at the start of every ShowEntries call.
    ''' </summary>
    Private ListedCount As Integer

    ''' <summary>
    ''' Asks for a budget, checks it and saves it to the document, then redraws the totals. A
    ''' message is shown when the new budget moves expenses across the budget line in either
    ''' direction.
    ''' </summary>
    Private Sub SetBudget_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The input is lower-cased before it is checked. InputBox returns an empty string on
        ' Cancel, so cancelling takes the first branch below.
        Dim input As String = LCase(InputBox(Eb30.d3Y5(Nothing, 438991142, 5, 0), _
                                             Eb30.d3Y5(Nothing, 439017697, 5, 2), _
                                             Eb30.d3Y5(Nothing, 439001826, 2, 6)))
        Dim root As XmlNode
        Dim budgetParent As XmlNode
        Dim budget As Double
        Dim overBudget As Boolean
        Dim expenses As Double
        ' Checks run in order: empty, then not numeric, then negative. Zero passes and is stored,
        ' and the rest of the form then treats the budget as unset.
        If String.IsNullOrWhiteSpace(input) Then
            MessageBox.Show(Eb30.d3Y5(Nothing, 439003599, 1, 5), Eb30.d3Y5(Nothing, 439017707, 14, 8))
        ElseIf Not IsNumeric(input) Then
            MessageBox.Show(Eb30.d3Y5(Nothing, 438991126, 6, 0), Eb30.d3Y5(Nothing, 439017700, 13, 7))
        ElseIf Val(input) < 0 Then
            MessageBox.Show(Eb30.d3Y5(Nothing, 438991191, 15, 0), Eb30.d3Y5(Nothing, 439017702, 13, 5))
        Else
            root = Ledger.Document.SelectSingleNode(Eb30.d3Y5(Nothing, 439001762, 7, 8))
            budgetParent = Ledger.Document.SelectSingleNode(Eb30.d3Y5(Nothing, 438998462, 8, 4))
            ' With no budget saved yet this reads 0, and the Catch below creates the budget.
            budget = CDbl(budgetParent?.SelectSingleNode(Eb30.d3Y5(Nothing, 439001780, 5, 6))?.InnerText)
            overBudget = False
            ' Besides redrawing the list, ShowTotals returns the expense total as a positive
            ' number, which the budget comparisons below rely on.
            expenses = ShowTotals(Eb30.d3Y5(Nothing, 439001846, 15, 5))
            ' A budget of 0 counts as no budget, so it never flags overspending. Example: budget
            ' 500 and expenses 600 set overBudget; budget 0 and expenses 600 do not.
            If expenses > budget And Not budget = 0 Then
                overBudget = True
            End If
            Try
                ' The old value element is removed and a new one appended instead of editing its
                ' text. When budgetParent is Nothing this line raises NullReferenceException, and
                ' the Catch builds the budget element from scratch.
                budgetParent.RemoveChild(budgetParent.SelectSingleNode(Eb30.d3Y5(Nothing, 439001782, 0, 4)))
                Dim newBudget As XmlElement = Ledger.Document.CreateElement(Eb30.d3Y5(Nothing, 439001780, 14, 6))
                ' The text is stored as typed, after lower-casing. Readers turn it back into a
                ' number with CDbl.
                newBudget.InnerText = input
                budgetParent.AppendChild(newBudget)
                ' The document is saved before ShowTotals runs, so the totals below already use
                ' the new budget.
                Ledger.Document.Save(Ledger.FilePath)
                ShowTotals(Eb30.d3Y5(Nothing, 439001844, 8, 7))
                ' The messages fire only when the state changes. Example: expenses 600 with old
                ' budget 700 (not over) and new budget 500 shows the first message; old budget 500
                ' (over) and new budget 700 shows the second; new budget 0 shows neither.
                If Not overBudget And expenses > CDbl(input) And Not CDbl(input) = 0 Then
                    MessageBox.Show(Eb30.d3Y5(Nothing, 439000493, 7, 2), Eb30.d3Y5(Nothing, 439017702, 10, 5))
                ElseIf overBudget And expenses <= CDbl(input) And Not CDbl(input) = 0 Then
                    MessageBox.Show(Eb30.d3Y5(Nothing, 439000460, 5, 4), Eb30.d3Y5(Nothing, 439017697, 5, 2))
                End If
                ' This confirmation is shown whichever of the two messages above appeared.
                MessageBox.Show(Eb30.d3Y5(Nothing, 438977431, 6, 5), Eb30.d3Y5(Nothing, 439017698, 9, 1))
            Catch ex As NullReferenceException
                ' Builds a new budget parent holding a single value element and appends it under
                ' root, so root must be present in the document for this path to succeed.
                Dim budgetNode As XmlElement = Ledger.Document.CreateElement(Eb30.d3Y5(Nothing, 439001772, 2, 8))
                Dim valueNode As XmlElement = Ledger.Document.CreateElement(Eb30.d3Y5(Nothing, 439001777, 1, 3))
                valueNode.InnerText = input
                budgetNode.AppendChild(valueNode)
                root.AppendChild(budgetNode)
                Ledger.Document.Save(Ledger.FilePath)
                ShowTotals(Eb30.d3Y5(Nothing, 439001842, 3, 1))
                If Not overBudget And expenses > CDbl(input) And Not CDbl(input) = 0 Then
                    MessageBox.Show(Eb30.d3Y5(Nothing, 439000487, 4, 8), Eb30.d3Y5(Nothing, 439017698, 9, 1))
                ElseIf overBudget And expenses <= CDbl(input) And Not CDbl(input) = 0 Then
                    MessageBox.Show(Eb30.d3Y5(Nothing, 439000463, 8, 7), Eb30.d3Y5(Nothing, 439017702, 15, 5))
                End If
                MessageBox.Show(Eb30.d3Y5(Nothing, 438977428, 12, 6), Eb30.d3Y5(Nothing, 439017702, 9, 5))
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Asks for a field and a direction, sorts the entries' values for that field, then lists the
    ''' entries in that order.
    ''' </summary>
    Private Sub SortList_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' This must run first because it resets ListedCount, which sizes the values array on the next line;
        ' the array is sized again to every entry once the entries are read.
        ShowEntries()
        Dim values(ListedCount - 1) As Integer
        Dim index As Integer = 0
        Dim field As String = LCase(InputBox(Eb30.d3Y5(Nothing, 438984173, 0, 3), _
                                             Eb30.d3Y5(Nothing, 439022288, 7, 0), _
                                             Eb30.d3Y5(Nothing, 439000787, 5, 1)))
        If String.IsNullOrWhiteSpace(field) Then
            MessageBox.Show(Eb30.d3Y5(Nothing, 439003592, 5, 2), Eb30.d3Y5(Nothing, 439022291, 4, 3))
        ElseIf field <> Eb30.d3Y5(Nothing, 439018481, 9, 4) And field <> Eb30.d3Y5(Nothing, 439000794, 2, 8) Then
            MessageBox.Show(Eb30.d3Y5(Nothing, 438984148, 2, 2), Eb30.d3Y5(Nothing, 439022291, 7, 3))
        Else
            Dim order As String = LCase(InputBox(Eb30.d3Y5(Nothing, 438983964, 7, 5), _
                                                 Eb30.d3Y5(Nothing, 439022295, 8, 7), _
                                                 Eb30.d3Y5(Nothing, 439003630, 8, 8)))
            If String.IsNullOrWhiteSpace(order) Then
                MessageBox.Show(Eb30.d3Y5(Nothing, 439003593, 9, 3), Eb30.d3Y5(Nothing, 439022293, 0, 5))
            Else
                Dim nodes As XmlNodeList = Ledger.Document.SelectNodes(Eb30.d3Y5(Nothing, 439003911, 9, 0))
                ' Re-sized to one slot per entry the query returns. With no entries this becomes
                ' an empty array and both the sort and the listing loops are skipped.
                ReDim values(nodes.Count - 1)
                For Each node As XmlNode In nodes
                    Dim fieldNode As XmlNode = node.SelectSingleNode(field)
                    ' Val reads the leading number of the text and CInt rounds it to an Integer,
                    ' so 12.7 becomes 13; a halfway value rounds to the even integer, so 2.5
                    ' becomes 2.
                    values(index) = CInt(Val(fieldNode.InnerText))
                    index = index + 1
                Next
                ' Selection sort into ascending order: for each position i, find the smallest
                ' later value that is below values(i) and swap the two. Example: 3,1,2 becomes
                ' 1,3,2 at i = 0 and 1,2,3 at i = 1.
                Dim first As Integer = LBound(values)
                Dim last As Integer = UBound(values)
                Dim i As Integer = 0
                Dim j As Integer = 0
                For i = first To last
                    Dim current As Integer = i
                    Dim smallest As Integer = 0
                    Dim smallestIndex As Integer = 0
                    For j = i + 1 To last
                        If values(j) < values(current) Then
                            ' smallestIndex 0 means no smaller value has been found yet; 0 is safe
                            ' as that marker because j always starts at 1 or more.
                            If smallestIndex = 0 Then
                                smallest = values(j)
                                smallestIndex = j
                            ElseIf values(j) < smallest Then
                                smallest = values(j)
                                smallestIndex = j
                            End If
                        End If
                    Next
                    ' When nothing later is smaller, position i already holds its value and no
                    ' swap happens.
                    If Not smallestIndex = 0 Then
                        values(smallestIndex) = values(current)
                        values(current) = smallest
                    End If
                Next
                ' One of the order answers reverses the ascending array into descending order. Any
                ' other answer keeps it ascending.
                If order = Eb30.d3Y5(Nothing, 439003647, 8, 5) Then Array.Reverse(values)
                ResultsListBox.Items.Clear()
                ' The list is rebuilt by matching each sorted value back to the nodes whose field
                ' rounds to it, so the output follows the order of values. This checks every node
                ' once per distinct value.
                For k As Integer = 0 To values.Length - 1
                    ' A repeated value is skipped because the inner loop already listed every
                    ' entry holding that value on its first occurrence; without this, tied entries
                    ' would appear twice.
                    If k > 0 AndAlso values(k) = values(k - 1) Then Continue For
                    For Each node As XmlNode In nodes
                        If CInt(Val(node.SelectSingleNode(field).InnerText)) = values(k) Then
                            ' Each line joins two text fields and the amount, formatted with
                            ' FormatCurrency in the current culture.
                            ResultsListBox.Items.Add(node.SelectSingleNode(Eb30.d3Y5(Nothing, 439018483, 15, 6)).InnerText & Eb30.d3Y5(Nothing, 438969696, 2, 0) & _
                                             node.SelectSingleNode(Eb30.d3Y5(Nothing, 439004897, 7, 4)).InnerText & Eb30.d3Y5(Nothing, 438969696, 0, 0) & _
                                             FormatCurrency(node.SelectSingleNode(Eb30.d3Y5(Nothing, 439000789, 12, 7)).InnerText))
                        End If
                    Next
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for a field and a number, then lists every entry whose rounded field value equals that
    ''' number, or shows a message when none does.
    ''' </summary>
    Private Sub Search_Click(ByVal sender As Object, ByVal e As EventArgs)
        ShowEntries()
        ' As in SortList_Click, ListedCount only sizes this array for the moment; it is re-sized
        ' from the query result below.
        Dim values(ListedCount - 1) As Integer
        Dim index As Integer = 0
        Dim field As String = LCase(InputBox(Eb30.d3Y5(Nothing, 438971265, 11, 7), _
                                             Eb30.d3Y5(Nothing, 439024497, 9, 6), _
                                             Eb30.d3Y5(Nothing, 439000788, 10, 6)))
        If String.IsNullOrWhiteSpace(field) Then
            MessageBox.Show(Eb30.d3Y5(Nothing, 439003595, 7, 1), Eb30.d3Y5(Nothing, 439024498, 4, 5))
        ElseIf field <> Eb30.d3Y5(Nothing, 439018484, 2, 1) And field <> Eb30.d3Y5(Nothing, 439000788, 13, 6) Then
            MessageBox.Show(Eb30.d3Y5(Nothing, 438974334, 8, 0), Eb30.d3Y5(Nothing, 439024502, 8, 1))
        Else
            Dim searchValue As String = LCase(InputBox(Eb30.d3Y5(Nothing, 438973571, 3, 6), _
                                                       Eb30.d3Y5(Nothing, 439024500, 13, 3), _
                                                       Eb30.d3Y5(Nothing, 438975984, 0, 5)))
            If String.IsNullOrWhiteSpace(searchValue) Then
                MessageBox.Show(Eb30.d3Y5(Nothing, 439003597, 15, 7), Eb30.d3Y5(Nothing, 439024503, 2, 0))
            ElseIf Not IsNumeric(searchValue) Then
                MessageBox.Show(Eb30.d3Y5(Nothing, 438975111, 15, 5), Eb30.d3Y5(Nothing, 439024500, 9, 3))
            Else
                Dim nodes As XmlNodeList = Ledger.Document.SelectNodes(Eb30.d3Y5(Nothing, 439003906, 1, 5))
                ReDim values(nodes.Count - 1)
                For Each node As XmlNode In nodes
                    Dim fieldNode As XmlNode = node.SelectSingleNode(field)
                    values(index) = CInt(Val(fieldNode.InnerText))
                    index = index + 1
                Next
                Dim found As Boolean = False
                ' atEnd starts True for an empty array, so the loop never indexes values(0) when
                ' there are no entries.
                Dim atEnd As Boolean = values.Length = 0
                Dim position As Integer = 0
                Dim last As Integer = 0
                last = values.Length - 1
                ' Linear search that stops at the first match. Example: values 4,9,9 searched for
                ' 9 stops at position 1; a search for 5 ends at position 2 with found still False.
                While Not found And Not atEnd
                    If CDbl(searchValue) = values(position) Then
                        found = True
                    ElseIf position = last Then
                        atEnd = True
                    Else
                        position = position + 1
                    End If
                End While
                If found Then
                    ResultsListBox.Items.Clear()
                    For Each node As XmlNode In nodes
                        ' Listing compares the input with the rounded number, as the search did.
                        If CInt(Val(node.SelectSingleNode(field).InnerText)) = CDbl(searchValue) Then
                            ResultsListBox.Items.Add(node.SelectSingleNode(Eb30.d3Y5(Nothing, 439018483, 3, 6)).InnerText & _
                                             Eb30.d3Y5(Nothing, 438969703, 12, 7) & _
                                             node.SelectSingleNode(Eb30.d3Y5(Nothing, 439004909, 15, 8)).InnerText & _
                                             Eb30.d3Y5(Nothing, 438969703, 9, 7) & FormatCurrency(node.SelectSingleNode(Eb30.d3Y5(Nothing, 439000794, 5, 8)).InnerText))
                        End If
                    Next
                Else
                    MessageBox.Show(Eb30.d3Y5(Nothing, 438960962, 9, 3), Eb30.d3Y5(Nothing, 439024501, 3, 2))
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lists the entries for the current office selection without asking for anything.
    ''' </summary>
    Private Sub ShowAll_Click(ByVal sender As Object, ByVal e As EventArgs)
        ShowEntries()
    End Sub

    ''' <summary>
    ''' Asks for a filter and shows totals for entries matching it. A non-negative number is
    ''' accepted, and so is one fixed word that passes even though it is not numeric.
    ''' </summary>
    Private Sub Filter_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim filter As String = LCase(InputBox(Eb30.d3Y5(Nothing, 438960979, 15, 0), _
                                              Eb30.d3Y5(Nothing, 439020272, 7, 2), _
                                              Eb30.d3Y5(Nothing, 438960284, 10, 3)))
        If String.IsNullOrWhiteSpace(filter) Then
            MessageBox.Show(Eb30.d3Y5(Nothing, 439003593, 15, 3), Eb30.d3Y5(Nothing, 439020274, 10, 0))
        ElseIf Not IsNumeric(filter) And filter <> Eb30.d3Y5(Nothing, 439001845, 12, 6) Then
            MessageBox.Show(Eb30.d3Y5(Nothing, 438960362, 0, 5), Eb30.d3Y5(Nothing, 439020277, 10, 7))
        ElseIf filter <> Eb30.d3Y5(Nothing, 439001844, 9, 7) And Val(filter) < 0 Then
            MessageBox.Show(Eb30.d3Y5(Nothing, 438960185, 9, 4), Eb30.d3Y5(Nothing, 439020275, 14, 1))
        Else
            ShowTotals(filter)
        End If
    End Sub

    ''' <summary>
    ''' Resets every input and empties ResultsListBox. Index 0 is the fixed first entry
    ''' LoadCategories always adds, so the combo box is never empty here.
    ''' </summary>
    Private Sub Clear_Click(ByVal sender As Object, ByVal e As EventArgs)
        OfficeComboBox.SelectedIndex = 0
        BranchTextBox.Clear()
        ValueTextBox.Clear()
        OpeningTextBox.Clear()
        NumberTextBox.Clear()
        ResultsListBox.Items.Clear()
        OfficeComboBox.Focus()
    End Sub

    Private Sub OfficeLedgerForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        LoadCategories()
    End Sub

    ''' <summary>
    ''' Fills OfficeComboBox with one fixed entry first, then the text of one child of each node the
    ''' query returns, and selects that first entry.
    ''' </summary>
    Private Sub LoadCategories()
        Dim nodes As XmlNodeList = Ledger.Document.SelectNodes(Eb30.d3Y5(Nothing, 439003962, 6, 6))
        OfficeComboBox.Items.Clear()
        OfficeComboBox.Items.Add(Eb30.d3Y5(Nothing, 438960282, 10, 5))
        For Each node As XmlNode In nodes
            OfficeComboBox.Items.Add(node.SelectSingleNode(Eb30.d3Y5(Nothing, 439004902, 12, 3)).InnerText)
        Next
        OfficeComboBox.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Writes a heading line naming the selected item, then one line for each entry that matches
    ''' the selection, and counts the entry lines in ListedCount. One fixed selection lists every
    ''' entry; any other selection lists only entries whose child text equals it.
    ''' </summary>
    Private Sub ShowEntries()
        Dim nodes As XmlNodeList = Ledger.Document.SelectNodes(Eb30.d3Y5(Nothing, 439003904, 5, 7))
        ListedCount = 0
        ResultsListBox.Items.Clear()
        ResultsListBox.Items.Add(Eb30.d3Y5(Nothing, 438965967, 4, 6) & OfficeComboBox.SelectedItem)

        For Each node As XmlNode In nodes
            If OfficeComboBox.SelectedItem = Eb30.d3Y5(Nothing, 438960282, 14, 5) Or _
                node.SelectSingleNode(Eb30.d3Y5(Nothing, 439004907, 11, 1)).InnerText = OfficeComboBox.SelectedItem Then
                ResultsListBox.Items.Add(node.SelectSingleNode(Eb30.d3Y5(Nothing, 439018480, 15, 5)).InnerText & Eb30.d3Y5(Nothing, 438969698, 0, 2) & node.SelectSingleNode(Eb30.d3Y5(Nothing, 439004899, 12, 6)).InnerText & Eb30.d3Y5(Nothing, 438969697, 1, 1) & FormatCurrency(node.SelectSingleNode(Eb30.d3Y5(Nothing, 439000786, 2, 0)).InnerText))
                ListedCount = ListedCount + 1
            End If
        Next
    End Sub

    ''' <summary>
    ''' Sums income and expenses over the entries whose filter field contains the filter text,
    ''' writes the totals and budget lines to ResultsListBox and returns the expense total as a
    ''' positive number.
    ''' </summary>
    Private Function ShowTotals(ByVal filter As String) As Double
        Dim income As Double
        Dim expenses As Double
        Dim balance As Double
        Dim nodes As XmlNodeList = Ledger.Document.SelectNodes(Eb30.d3Y5(Nothing, 439003908, 12, 3))
        Dim budgetParent As XmlNode = Ledger.Document.SelectSingleNode(Eb30.d3Y5(Nothing, 438998460, 5, 6))
        ' The budget is read again on every call, so a change saved by SetBudget_Click shows
        ' immediately. With no budget saved yet it reads 0.
        Dim budget As Double = CDbl(budgetParent?.SelectSingleNode(Eb30.d3Y5(Nothing, 439001782, 12, 4))?.InnerText)
        ResultsListBox.Items.Clear()
        For Each node As XmlNode In nodes
            Dim filterNode As XmlNode = node.SelectSingleNode(Eb30.d3Y5(Nothing, 439000827, 11, 0))
            ' Contains is a substring test, so a filter of 5 also matches text such as 15 or 50.
            ' One fixed filter value matches every entry.
            Dim matches As Boolean = filterNode.InnerText.Contains(filter) OrElse filter = Eb30.d3Y5(Nothing, 439001843, 2, 0)
            If matches Then
                Try
                    ' The prefix test on the amount text decides the side. Expense amounts are
                    ' added as stored, so negative expense amounts keep expenses negative.
                    If node.SelectSingleNode(Eb30.d3Y5(Nothing, 439000787, 14, 1)).InnerText.StartsWith(Eb30.d3Y5(Nothing, 438996293, 10, 7)) Then
                        expenses = expenses + Val(node.SelectSingleNode(Eb30.d3Y5(Nothing, 439000784, 10, 2)).InnerText)
                    Else
                        income = income + Val(node.SelectSingleNode(Eb30.d3Y5(Nothing, 439000786, 11, 0)).InnerText)
                    End If
                Catch ex As NullReferenceException
                    MessageBox.Show(Eb30.d3Y5(Nothing, 438965785, 6, 8), Eb30.d3Y5(Nothing, 438967747, 10, 0))
                End Try
            End If
        Next
        ' With expenses held as negatives, adding gives the balance. Example: income 500 and
        ' expenses -200 give a balance of 300, and the expense line shows 200.
        balance = income + expenses
        ResultsListBox.Items.Add(Eb30.d3Y5(Nothing, 438967587, 1, 8) & FormatCurrency(income))
        ResultsListBox.Items.Add(Eb30.d3Y5(Nothing, 438967612, 13, 0) & FormatCurrency(Math.Abs(expenses)))
        ResultsListBox.Items.Add(Eb30.d3Y5(Nothing, 438967564, 7, 3) & FormatCurrency(balance))
        ' A budget of 0 means none is set, so two fixed lines are shown instead of the budget
        ' figures.
        If budget = 0 Then
            ResultsListBox.Items.Add(Eb30.d3Y5(Nothing, 438966944, 5, 7))
            ResultsListBox.Items.Add(Eb30.d3Y5(Nothing, 438966922, 9, 6))
        ElseIf Not budget = 0 Then
            ResultsListBox.Items.Add(Eb30.d3Y5(Nothing, 438967017, 7, 3) & FormatCurrency(budget))
            ' The remaining amount adds the negative expense sum to the budget. Example: budget
            ' 1000 and expenses -200 show 800.
            ResultsListBox.Items.Add(Eb30.d3Y5(Nothing, 438967033, 8, 2) & FormatCurrency(budget + expenses))
        End If
        ResultsListBox.Items.Add(Eb30.d3Y5(Nothing, 438966984, 7, 8) & filter)
        ' Math.Abs makes the returned expense total positive, so callers compare it directly with
        ' a positive budget.
        ShowTotals = Math.Abs(expenses)
    End Function

    ''' <summary>
    ''' The shared constructor runs once, before the first instance of the form is created or any
    ''' shared member is used, so MainWindow.RegisterAssemblyResolve is called before any form code
    ''' runs.
    ''' </summary>
    <System.Security.SecuritySafeCritical>
    Shared Sub New()
        MainWindow.RegisterAssemblyResolve()
    End Sub

    ''' <summary>
    ''' Its parameters match an AppDomain.AssemblyResolve handler. The result of FindLoadedAssembly
    ''' is cast to Assembly and returned as is.
    ''' </summary>
    Friend Shared Function ResolveAssembly(ByVal sender As Object, ByVal e As ResolveEventArgs) As System.Reflection.Assembly
        Return CType(FindLoadedAssembly("0b39db2c-8485-4b88-b440-eb3b1276199c", Nothing, 40773, e, 23), System.Reflection.Assembly)
    End Function

End Class
