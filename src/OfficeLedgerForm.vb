' Keeps a ledger of numbered entries in an XML document, each an nde element under LinkedList, and
' lets the user add, edit and delete them from the form's boxes. All three handlers share the
' Ledger document: they validate the form, change the nodes in memory, then write the whole
' document back to its file path. Each save is bracketed by a usage check: w5D9 counts entries
' before and after the change and compares them with a limit read from the document, so a message
' appears when the count crosses that limit. Editing is a two-click flow tracked in the Editing
' field, during which the other buttons are disabled.
Imports System.Xml

Partial Public Class OfficeLedgerForm
    Inherits Form

    ''' <summary>
    ''' True between the first and second click of the edit button; while it is set, the entry
    ''' number box and the add, delete and list buttons are disabled.
    ''' </summary>
    Private Editing As Boolean

    ''' <summary>
    ''' Shared by every handler and by w5D9; nodes are changed in its Document in memory and persist
    ''' only when Document.Save writes it to FilePath.
    ''' </summary>
    Private Ledger As New Eb30.LedgerFile

#Region "Methods: Add"

    ''' <summary>
    ''' Builds a new entry from the form and appends it. The checks run in the order office, branch,
    ''' description, number, and the first failure shows a message and returns with nothing changed.
    ''' </summary>
    Private Sub AddEntry_Click(ByVal sender As Object, ByVal e As EventArgs)

        Dim branch = BranchTextBox.Text
        Dim valueText = LCase(ValueTextBox.Text)
        Dim openingText = LCase(OpeningTextBox.Text)
        Dim entryValue As String

        ' SelectedIndex -1 (nothing chosen) and 0 are both refused, so the first item of the list
        ' can never be saved as an office.
        If OfficeComboBox.SelectedIndex <= 0 Then
            MessageBox.Show(
                "يجب اختيار اسم المكتب قبل حفظ القيد الجديد", "خطأ")

            Exit Sub
        End If
        If String.IsNullOrWhiteSpace(branch) Then
            MessageBox.Show(
                "يجب ان تدخل اسم فرع الشركة للقيد الجديد", "خطأ")
            Exit Sub
        End If

        ' Select Case True runs the first case whose condition is True, so exactly one of the
        ' value and opening boxes must be filled. A value is kept as typed, lower-cased; an
        ' opening gets the opening prefix, so 5000 in the opening box becomes the prefix followed
        ' by 5000.
        Select Case True
            Case String.IsNullOrWhiteSpace(valueText) And String.IsNullOrWhiteSpace(openingText)
                MessageBox.Show(
                    "يجب اختيار وصف للقيد قبل حفظ القيد الجديد", Eb30.d3Y5(Nothing, 439018827, 13, 1))
                Exit Sub
            Case Not String.IsNullOrWhiteSpace(valueText) And Not String.IsNullOrWhiteSpace(openingText)
                MessageBox.Show("يجب اختيار وصف للقيد قبل حفظ القيد الجديد، لا يمكنك ذكر اكثر من وصف",
                    "خطأ")
                Exit Sub

            Case String.IsNullOrWhiteSpace(openingText) And Not String.IsNullOrWhiteSpace(valueText)
                entryValue = valueText
            Case String.IsNullOrWhiteSpace(valueText) And Not String.IsNullOrWhiteSpace(openingText)
                entryValue = "الفتح " & openingText
            Case Else
                MessageBox.Show("لم يتم العثور على وصف ملائم للقيد، برجاء تعديل وصف مناسب للقيد",
                    "خطأ")
                Exit Sub
        End Select


        ' The number typed in whichever box was chosen, without the opening prefix, must pass
        ' IsNumeric or nothing is saved.
        If Not IsNumeric(If(entryValue = valueText, valueText, openingText)) Then
            MessageBox.Show("يجب ادخال الرقم الحسابي للقيد قبل اتمام عملية المحاسبة", "خطأ")

            Exit Sub
        End If

        Dim lastNumber As Integer = 0

        Dim entries = Ledger.Document.SelectNodes("//LinkedList/nde")
        ' The subscription node and the path to its limit come from Eb30.d3Y5. The limit must
        ' parse with CDbl, and a limit of 0 turns off both subscription messages below.
        Dim subscription = Ledger.Document.SelectSingleNode(Eb30.d3Y5(Nothing, 438998456, 7, 2))
        Dim limit As Double = CDbl(subscription.SelectSingleNode(Eb30.d3Y5(Nothing, 439001778, 0, 0)).InnerText)
        Dim expired As Boolean = False
        Dim used As Double
        ' Usage before the change. Recording whether the ledger was already over the limit means
        ' that after the save only a crossing of the limit raises a message.
        used = w5D9("لنظام أفقل إلغاء شكراً لاستخدامكم ASC2019.5A3")
        If used > limit And Not (limit = 0) Then
            expired = True
        End If

        ' Finds the highest SNo using Val, which reads the leading number, so "12" and "12 x" both
        ' give 12. With SNo values 3, 7 and 5, lastNumber ends at 7 and the new entry gets 8; an
        ' empty ledger gives 1.
        For Each item As XmlNode In entries
            If Val(item.SelectSingleNode("SNo").InnerText) > lastNumber Then
                Try
                    lastNumber = CInt(Val(item.SelectSingleNode("SNo").InnerText))
                Catch ex As NullReferenceException
                    MessageBox.Show("حدث خطأ في حفظ القيد الجديد، برجاء اعادة المحاول", "خطأ")
                End Try
            End If

        Next

        ' Numbers are not reused while higher ones exist, but deleting the highest entry frees its
        ' number: with entries 1 to 8, deleting 8 makes the next add number 8 again.
        Dim nextNumber As Integer = lastNumber + 1


        Dim newnode = Ledger.Document.CreateElement("nde")
        Dim numberNode = Ledger.Document.CreateElement("SNo")
        numberNode.InnerText = nextNumber
        newnode.AppendChild(numberNode)
        Dim dateNode = Ledger.Document.CreateElement("Date")
        ' Date.Now becomes text by implicit conversion, so the stored format follows the current
        ' culture; Date and LastMod start out equal.
        dateNode.InnerText = Date.Now
        newnode.AppendChild(dateNode)

        Dim lastModNode = Ledger.Document.CreateElement("LastMod")
        lastModNode.InnerText = Date.Now
        newnode.AppendChild(lastModNode)

        ' Children are written in the order SNo, Date, LastMod, Bfro, fbr, mdny; the edit path
        ' reappends the last four in this same order, which leaves the order unchanged.
        Dim officeNode = Ledger.Document.CreateElement("Bfro")
        officeNode.InnerText = OfficeComboBox.SelectedItem
        newnode.AppendChild(officeNode)

        Dim branchNode = Ledger.Document.CreateElement("fbr")
        branchNode.InnerText = branch
        newnode.AppendChild(branchNode)


        Dim amountNode = Ledger.Document.CreateElement("mdny")
        ' On add, a value is stored as the number Val reads from it; an opening is stored as typed,
        ' with its prefix, as the edit path stores it.
        amountNode.InnerText = If(entryValue = valueText, CStr(Val(entryValue)), entryValue)
        newnode.AppendChild(amountNode)

        Dim root = Ledger.Document.SelectSingleNode("//LinkedList")

        root.AppendChild(newnode)

        ' The whole document is written to FilePath; usage is counted again only after this save,
        ' so the new entry is included.
        Ledger.Document.Save(Ledger.FilePath)


        used = w5D9("لنظام أفقل إلغاء شكراً لاستخدامكم ASC2019.5A3")

        ' Example with limit 100: 100 entries before the add is not over (100 > 100 is False),
        ' while 101 after is, so the subscription-ended message appears. The ElseIf is the reverse
        ' crossing, from over the limit to at or under it.
        If Not expired And used > limit And Not (limit = 0) Then
            MessageBox.Show("انتهت مدة الاشتراك وتم اغلاق برنامج المحاسب، لذلك يجب تجديد الاشتراك", "اشتراك")
        ElseIf expired And used <= limit And Not (limit = 0) Then
            MessageBox.Show(Eb30.d3Y5(Nothing, 439000460, 3, 4), Eb30.d3Y5(Nothing, 439018824, 11, 2))
        End If


        MessageBox.Show("تم حفظ القيد بنجاح", "إضافة")


    End Sub

#End Region

#Region "Methods: Edit"
    ''' <summary>
    ''' Editing takes two clicks. While Editing is False, a click loads the numbered entry into the form
    ''' and sets Editing. While Editing is True, the next click validates the form and writes the changes
    ''' back.
    ''' </summary>
    Private Sub EditEntry_Click(ByVal sender As Object, ByVal e As EventArgs)


        ' First click: the number must be filled and numeric. If no entry matches, the click ends
        ' with no message and Editing stays False.
        If Not Editing Then
            If String.IsNullOrWhiteSpace(NumberTextBox.Text) Then
                MessageBox.Show("برجاء ادخال رقم القيد", "خطأ")
                Exit Sub
            End If

            If Not IsNumeric(NumberTextBox.Text) Then
                MessageBox.Show("برجاء ادخال رقم القيد", "خطأ")
                Exit Sub
            End If

            Dim entries = Ledger.Document.SelectNodes("//LinkedList/nde")

            For Each item As XmlNode In entries
                Dim numberNode = item.SelectSingleNode("SNo")
                Dim officeNode = item.SelectSingleNode("Bfro")
                Dim branchNode = item.SelectSingleNode("fbr")
                Dim amountNode = item.SelectSingleNode("mdny")

                ' The SNo text is compared with a Double, so it is converted and compared as a
                ' number: typing 7 or 7.0 both select the entry whose SNo is 7.
                If numberNode.InnerText = Val(NumberTextBox.Text) Then
                    Try
                        ' The reply is lower-cased and must equal the word the prompt asks for.
                        ' Anything else, including the empty reply from Cancel, ends the click
                        ' before any field is loaded.
                        Dim confirm = LCase(InputBox("يتم الآن تعديل بيانات القيد رقم" & NumberTextBox.Text & vbCrLf & "اكتب تعديل للتأكيد", "تعديل القيد", Eb30.d3Y5(Nothing, 439003622, 8, 0)))
                        If Not confirm = "تعديل" Then
                            MessageBox.Show("لم يتم تأكيد عملية التعديل، سيتم رجوع الى البرنامج", "تعديل")
                            Exit Sub
                        End If
                        If confirm = "تعديل" Then
                            Me.Editing = True

                            ModeLabel.Text = "يتم الآن تعديل بيانات رقم " & NumberTextBox.Text

                            OfficeComboBox.SelectedItem = officeNode.InnerText

                            BranchTextBox.Text = branchNode.InnerText

                            ' An opening is stored with its prefix, so the prefix is cut off and
                            ' only the remainder goes back into the opening box. Any other amount
                            ' goes into the value box as stored.
                            If amountNode.InnerText.StartsWith("الفتح ") Then
                                OpeningTextBox.Text = amountNode.InnerText.Substring("الفتح ".Length)
                            Else
                                ValueTextBox.Text = amountNode.InnerText
                            End If



                            ' Disabling the number box keeps NumberTextBox.Text fixed until the
                            ' second click, which finds the entry again by that same number.
                            NumberTextBox.Enabled = False
                            NumberLabel.Enabled = False
                            AddButton.Enabled = False
                            DeleteButton.Enabled = False
                            BudgetButton.Enabled = False
                            ClearButton.Enabled = False

                            SortButton.Enabled = False
                            SearchButton.Enabled = False
                            ShowAllButton.Enabled = False
                            FilterButton.Enabled = False

                            OfficeComboBox.Focus()
                            ' Without this exit the click would fall into the If Editing block
                            ' below, since Editing was just set, and would save the form at once.
                            Exit Sub
                        End If
                    Catch ex As NullReferenceException
                        MessageBox.Show("يوجد خطأ", "تعديل")
                    End Try
                End If
            Next
        End If


        ' Second click: the same checks and description rules as the add path. A refused edit
        ' leaves the form in edit mode until a valid save.
        If Editing Then
            Dim branch = BranchTextBox.Text
            Dim valueText = LCase(ValueTextBox.Text)
            Dim openingText = LCase(OpeningTextBox.Text)
            Dim entryValue As String
            If OfficeComboBox.SelectedIndex <= 0 Then
                MessageBox.Show(
                    "يجب اختيار اسم المكتب قبل حفظ التعديل", "خطأ")
                Exit Sub
            End If
            If String.IsNullOrWhiteSpace(branch) Then
                MessageBox.Show(
                    "يجب ان تدخل اسم فرع الشركة قبل التعديل", "خطأ")
                Exit Sub
            End If

            Select Case True
                Case String.IsNullOrWhiteSpace(valueText) And String.IsNullOrWhiteSpace(openingText)
                    MessageBox.Show(
                        "يجب اختيار وصف للقيد قبل حفظ التعديل", Eb30.d3Y5(Nothing, 439018039, 15, 6))
                    Exit Sub
                Case Not String.IsNullOrWhiteSpace(valueText) And Not String.IsNullOrWhiteSpace(openingText)
                    MessageBox.Show("يجب اختيار وصف للقيد قبل حفظ التعديل، لا يمكنك ذكر اكثر من وصف",
                        "خطأ")
                    Exit Sub

                Case String.IsNullOrWhiteSpace(openingText) And Not String.IsNullOrWhiteSpace(valueText)
                    entryValue = valueText
                Case String.IsNullOrWhiteSpace(valueText) And Not String.IsNullOrWhiteSpace(openingText)
                    entryValue = "الفتح " & openingText
                Case Else
                    MessageBox.Show("لم يتم العثور على وصف ملائم للقيد، برجاء تعديل وصف مناسب للقيد",
                        "خطأ")
                    Exit Sub
            End Select

            If Not IsNumeric(If(entryValue = valueText, valueText, openingText)) Then
                MessageBox.Show("يجب ادخال الرقم الحسابي للقيد قبل اتمام عملية المحاسبة", "خطأ")
                Exit Sub
            End If

            Dim entries = Ledger.Document.SelectNodes("//LinkedList/nde")
            Dim subscription = Ledger.Document.SelectSingleNode(Eb30.d3Y5(Nothing, 438998463, 15, 5))
            Dim limit As Double = CDbl(subscription.SelectSingleNode(Eb30.d3Y5(Nothing, 439001783, 9, 5)).InnerText)
            Dim expired As Boolean = False
            Dim used As Double
            ' Usage and expired are taken before the change, as on add. An edit neither adds nor
            ' removes nodes, so the count stays the same across the save.
            used = w5D9("لنظام أفقل إلغاء شكراً لاستخدامكم ASC2019.5A3")
            If used > limit And Not (limit = 0) Then
                expired = True
            End If

            ' The loop does not stop at the first match, so every entry with this number is
            ' updated and saved. If no entry matches, Editing stays True and the form remains in edit
            ' mode.
            For Each item As XmlNode In entries
                Dim numberNode = item.SelectSingleNode("SNo")
                If numberNode.InnerText = Val(NumberTextBox.Text) Then

                    Try
                        ' LastMod, Bfro, fbr and mdny are each removed and a new element appended;
                        ' SNo and Date are left as they were. On an entry written by the add path,
                        ' doing this in this order leaves the children in their original order.
                        item.RemoveChild(item.SelectSingleNode("LastMod"))
                        Dim lastmod = Ledger.Document.CreateElement("LastMod")
                        lastmod.InnerText = Date.Now
                        item.AppendChild(lastmod)

                        item.RemoveChild(item.SelectSingleNode("Bfro"))
                        Dim officeNode = Ledger.Document.CreateElement("Bfro")
                        officeNode.InnerText = OfficeComboBox.SelectedItem
                        item.AppendChild(officeNode)

                        item.RemoveChild(item.SelectSingleNode("fbr"))

                        Dim branchNode = Ledger.Document.CreateElement("fbr")
                        branchNode.InnerText = BranchTextBox.Text
                        item.AppendChild(branchNode)

                        item.RemoveChild(item.SelectSingleNode("mdny"))
                        Dim amountNode = Ledger.Document.CreateElement("mdny")
                        ' Unlike a value on the add path, the description is stored as typed,
                        ' including any prefix, without passing through Val.
                        amountNode.InnerText = entryValue
                        item.AppendChild(amountNode)

                        ' Saved inside the loop, so each matching entry triggers its own save,
                        ' usage check and message.
                        Ledger.Document.Save(Ledger.FilePath)
                        used = w5D9("لنظام أفقل إلغاء شكراً لاستخدامكم ASC2019.5A3")

                        If Not expired And used > limit And Not (limit = 0) Then
                            MessageBox.Show("انتهت مدة الاشتراك وتم اغلاق برنامج المحاسب، لذلك يجب تجديد الاشتراك", "اشتراك")
                        ElseIf expired And used <= limit And Not (limit = 0) Then
                            MessageBox.Show(Eb30.d3Y5(Nothing, 439000448, 7, 8), Eb30.d3Y5(Nothing, 439018037, 4, 4))
                        End If


                        ' Leaving edit mode restores the add page label and re-enables the same
                        ' controls the first click disabled.
                        Editing = False

                        ModeLabel.Text = "صفحة الإضافة"
                        NumberTextBox.Enabled = True
                        NumberLabel.Enabled = True
                        AddButton.Enabled = True
                        DeleteButton.Enabled = True
                        BudgetButton.Enabled = True
                        ClearButton.Enabled = True

                        SortButton.Enabled = True
                        SearchButton.Enabled = True
                        ShowAllButton.Enabled = True
                        FilterButton.Enabled = True


                        MessageBox.Show("تم تعديل بيانات القيد، برجاء الاهتمام في المرات القادمة",
                            "تعديل")

                    Catch ex As NullReferenceException
                        MessageBox.Show("لقد حدث خطأ في تعديل بيانات القيد", "خطأ في التعديل")
                    End Try
                End If
            Next
        End If

    End Sub

#End Region
#Region "Methods: Delete"
    ''' <summary>
    ''' Reads a property of control.Tag by name through CallByName with late binding; the property
    ''' name comes from Eb30.d3Y5.
    ''' </summary>
    Friend Shared Function GetTagEntry(ByVal control As UserControl) As Object
        Dim generator = New Random()
        Dim index = 5


        ' The loop ends only when the draw is 0, so index is always 0 and the function returns
        ' item 0 of that property.
        While Not Math.Abs(index * 8) = 0
            index = generator.Next(0, 10000)
        End While


        Return CallByName(control.Tag, Eb30.d3Y5(Nothing, 438990113, 10, 2), CallType.Get)(index)

    End Function
    ''' <summary>
    ''' Removes the entry with the typed number once the user types the word the prompt asks for;
    ''' the prompt's default text comes from Eb30.d3Y5.
    ''' </summary>
    Private Sub DeleteEntry_Click(ByVal sender As Object, ByVal e As EventArgs)


        Dim number = LCase(NumberTextBox.Text)


        If String.IsNullOrWhiteSpace(number) Then
            MessageBox.Show("برجاء ادخال رقم القيد للحذف", "حذف")
            Exit Sub
        End If


        If Not IsNumeric(NumberTextBox.Text) Then
            MessageBox.Show("برجاء ادخال رقم القيد أولاً", "خطأ")
            Exit Sub
        End If

        Dim confirm = LCase(InputBox("لتأكيد حذف القيد رقم" & number & vbCrLf & "اكتب حذف", "حذف القيد", Eb30.d3Y5(Nothing, 439003617, 3, 7)))

        ' Cancel returns an empty string, which fails this check.
        If Not confirm = "حذف" Then
            MessageBox.Show("لم يتم تأكيد حذف القيد", "حذف")
            Exit Sub
        End If


        If confirm = "حذف" Then
            Dim entries = Ledger.Document.SelectNodes("//LinkedList/nde")

            Dim subscription = Ledger.Document.SelectSingleNode(Eb30.d3Y5(Nothing, 438998459, 14, 1))

            Dim root = Ledger.Document.SelectSingleNode("//LinkedList")

            ' A limit of 0 again disables the messages. With limit 100 and 101 entries, expired is
            ' True; deleting one leaves 100, which shows the ElseIf message.
            Dim limit As Double = CDbl(subscription.SelectSingleNode(Eb30.d3Y5(Nothing, 439001783, 5, 5)).InnerText)

            Dim expired As Boolean = False

            Dim used As Double
            used = w5D9("لنظام أفقل إلغاء شكراً لاستخدامكم ASC2019.5A3")
            If used > limit And Not (limit = 0) Then
                expired = True
            End If


            For Each item As XmlNode In entries
                Dim numberNode = item.SelectSingleNode("SNo")
                ' Uses the same numeric comparison as the edit path. Every matching entry is
                ' removed from root and the file is saved after each removal; the remaining
                ' entries keep their numbers.
                If numberNode.InnerText = Val(number) Then
                    Try
                        root.RemoveChild(item)
                        Ledger.Document.Save(Ledger.FilePath)
                        used = w5D9("لنظام أفقل إلغاء شكراً لاستخدامكم ASC2019.5A3")


                        If Not expired And used > limit And Not (limit = 0) Then
                            MessageBox.Show("انتهت مدة الاشتراك وتم اغلاق برنامج المحاسب، لذلك يجب تجديد الاشتراك", "اشتراك")
                        ElseIf expired And used <= limit And Not (limit = 0) Then
                            MessageBox.Show(Eb30.d3Y5(Nothing, 439000460, 15, 4), Eb30.d3Y5(Nothing, 439018302, 2, 5))
                        End If


                        MessageBox.Show("تم حذف القيد بنجاح", "حذف")


                    Catch ex As NullReferenceException
                        MessageBox.Show("حدث خطأ ما في عملية الحذف", "خطأ في الحذف")
                    End Try
                End If
            Next
        End If
    End Sub
#End Region

    ''' <summary>The usage each save compares with the subscription's limit: the entries in the ledger.</summary>
    Private Function w5D9(ByVal product As String) As Double
        ' Counts all nde elements under any LinkedList, so the value changes by one for each add
        ' or delete and not at all for an edit.
        Return Ledger.Document.SelectNodes("//LinkedList/nde").Count
    End Function

End Class
