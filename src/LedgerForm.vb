' Runs a Windows Forms screen for ledger records, with checks before a delete, a customer lookup
' grid, two image pickers and field formatting on leave. Every database call builds its query by
' joining text from Ⴌ with control values that have been passed through Val or had their
' apostrophes doubled. Clearing the form always goes through RefreshForm, and reloading the grid
' always goes through FillGrid. Helper is shared by every handler and supplies the data commands,
' the main window marker, the resize fitting and the connections released on close.
Imports System.IO
Partial Public Class LedgerForm
    Inherits System.Windows.Forms.Form

    Private InfoTextBox As System.Windows.Forms.TextBox
    Private InfoLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Holds the file chosen last in either picture box, so a pick in PictureBox2 replaces a pick
    ''' in PictureBox1; only RefreshForm resets it.
    ''' </summary>
    Private ImagePath As String
    ''' <summary>
    ''' Is typed as Object, so members such as ႣႭ.ႣႰ are resolved late, at run time.
    ''' </summary>
    Private SourceData As Object
    Private Helper As MainWindow.ScreenHelpers

    ''' <summary>
    ''' Each of the first three counts blocks the delete with its own message if it is nonzero. Only
    ''' when all three are zero does the delete run, and only if the record's own count is nonzero.
    ''' Val reduces the code text to a number, so "12ab" becomes 12 and an empty box becomes 0.
    ''' </summary>
    Private Sub DeleteRecord()
        If Db.CountRows(If(Ⴌ.ႰႩ & Val(Code_Txt.Text), Ⴌ.ႤႥ)) <> 0 Then
            MsgBox(Ⴌ.ႭႳ, , Ⴌ.ႭႭ)
        ElseIf Db.CountRows(If(Ⴌ.ႤႭ & Val(Code_Txt.Text), Ⴌ.ႰႩ)) <> 0 Then
            MsgBox(Ⴌ.ႩႳ, , Ⴌ.ႩႭ)
        ElseIf Db.CountRows(If(Ⴌ.ႭႭ & Val(Code_Txt.Text), Ⴌ.ႤႰ)) <> 0 Then
            MsgBox(Ⴌ.ႳႳ, , Ⴌ.ႳႭ)
        Else
            Try
                If Db.CountRows(If(Ⴌ.ႩႭ & Val(Code_Txt.Text), Ⴌ.ႰႩ)) = 0 Then
                    MsgBox(Ⴌ.ႤႳ, , Ⴌ.ႤႭ)
                    Exit Sub
                ElseIf Db.CountRows(If(Ⴌ.ႩႰ & Val(Code_Txt.Text), Ⴌ.ႰႩ)) > 0 Then
                    ' After the command runs, the inputs are cleared and the grid is reloaded so
                    ' the removed row no longer shows.
                    Helper.Data.Execute(Ⴌ.ႰႩ & Val(Code_Txt.Text) & Ⴌ.ႰႰ & Val(Helper.ႷႰ) & Ⴌ.ႰႳ)
                    RefreshForm()
                    FillGrid(Ⴌ.ႰႭ, SourceData.ႣႭ.ႣႰ)
                End If
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
    End Sub
    Private Sub ActionButton_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The caption of Action_Btn decides whether a click clears the form or deletes a record.
        If Action_Btn.Text = Ⴌ.ႳႤ Then
            RefreshForm()
        ElseIf Action_Btn.Text = Ⴌ.ႩႤ Then
            DeleteRecord()
        End If
    End Sub
    Private Sub Form_Activated(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Windows.Forms.SendKeys.Send(Ⴌ.ႬႼ)
        Catch ex As InvalidOperationException
        End Try
        ' Maps Helper.FunctionName to the MainWindow member that MarkCurrent receives. Any
        ' unmatched name falls back to ႩႼ, the same member as the first branch.
        If Helper.FunctionName = Ⴌ.ႬႥ Then
            Helper.MainWindow.MarkCurrent(Helper.MainWindow.ႩႼ)
        ElseIf Helper.FunctionName = Ⴌ.ႰႥ Then
            Helper.MainWindow.MarkCurrent(Helper.MainWindow.ႭႩ)
        ElseIf Helper.FunctionName = Ⴌ.ႳႪ Then
            Helper.MainWindow.MarkCurrent(Helper.MainWindow.ႰႩ)
        ElseIf Helper.FunctionName = Ⴌ.ႳႭ Then
            Helper.MainWindow.MarkCurrent(Helper.MainWindow.ႭႳ)
        ElseIf Helper.FunctionName = Ⴌ.ႷႰ Then
            Helper.MainWindow.MarkCurrent(Helper.MainWindow.ႩႥ)
        ElseIf Helper.FunctionName = Ⴌ.ႷႳ Then
            Helper.MainWindow.MarkCurrent(Helper.MainWindow.ႥႩ)
        ElseIf Helper.FunctionName = Ⴌ.ႷႩ Then
            Helper.MainWindow.MarkCurrent(Helper.MainWindow.ႥႭ)
        Else
            Helper.MainWindow.MarkCurrent(Helper.MainWindow.ႩႼ)
        End If
    End Sub
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        ' Chr(39) is the apostrophe, so a typed single quote never reaches the text box.
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Private Sub TextBox_Enter(ByVal sender As Object, ByVal e As EventArgs)
        Dim K As TextBox = sender
        With K
            .BackColor = Color.PaleTurquoise
            .ForeColor = Color.Maroon
            .SelectAll()
        End With
    End Sub
    Private Sub TextBox_Leave(ByVal sender As Object, ByVal e As EventArgs)
        Dim K As TextBox = sender
        With K
            ' Restores the field colour (247, 220, 111) that TextBox_Enter replaced.
            .BackColor = Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(220, Byte), Integer), CType(CType(111, Byte), Integer))
            .ForeColor = Color.Black
        End With
    End Sub
    Private Sub Form_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        ' The Else belongs to the innermost If. With Customer_Txt focused and either empty text or
        ' no selected row, the code becomes 0, the grid hides, and the key then falls through to
        ' the Tab below. With text and a selected row, the code from cell 0 and the name from cell
        ' 1 are copied, and the method exits before any Tab is sent.
        If e.KeyCode = Keys.Enter Then If Customer_Txt.Focused Then If Customer_Txt.Text.Trim <> Nothing AndAlso Customer_Grid.SelectedRows.Count > 0 Then CustomerCode_Txt.Text = Val(Customer_Grid.SelectedRows(0).Cells(0).Value) : Customer_Txt.Text = Customer_Grid.SelectedRows(0).Cells(1).Value : Customer_Grid.Visible = False : NextField_Txt.Focus() : Exit Sub Else CustomerCode_Txt.Text = 0 : Customer_Grid.Visible = False
        If e.KeyCode = Keys.Down Then If Customer_Txt.Focused = True Then Customer_Grid.Focus()
        ' Any other Enter is suppressed and replaced by a Tab, which moves focus to the next
        ' control.
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True : SendKeys.Send("{TAB}")
        Select Case e.KeyCode
            ' Pressing End clicks Save and then closes the form.
            Case Keys.End : e.Handled = True : Save_Btn.PerformClick() : Me.Close()
        End Select
    End Sub

    Private Sub ComboBox1_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim GroupCode As Integer = Db.ReadInteger(Ⴌ.ႰႤ & Val(ComboBox1.SelectedValue) & Ⴌ.ႩႭ & Val(ComboBox1.SelectedValue) & Ⴌ.ႳႳ)
        ' Only group codes 17 and 33 show the customer field and its select button; every other
        ' code hides them.
        If Val(GroupCode) = 17 Or Val(GroupCode) = 33 Then
            Customer_Txt.Visible = True
            CustomerSelectCmd.Visible = True
        Else
            Customer_Txt.Visible = False
            CustomerSelectCmd.Visible = False
        End If
    End Sub
    Private Sub ComboBox1_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' Apostrophes are doubled so the combo text stays a single literal inside the query.
        Vat_G_Cr.Text = Db.ReadText(Ⴌ.ႪႭ + Replace(ComboBox1.Text, "'", "''") + Ⴌ.ႪႰ)
    End Sub
    Private Sub Form_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Helper.WindowFit.Fit(Me)
    End Sub
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' The name is cleared before the dialog opens, so cancelling does not reuse an earlier
        ' choice.
        OpenFileDialog1.FileName = String.Empty
        OpenFileDialog1.Filter = Ⴌ.ႪႩ
        OpenFileDialog1.ShowDialog()
        PictureBox1.BackgroundImageLayout = Windows.Forms.ImageLayout.Center
        Dim FStrm As Stream
        If OpenFileDialog1.FileName <> Ⴌ.Ⴎ.ႹႭ Then
            FStrm = File.OpenRead(OpenFileDialog1.FileName)
            PictureBox1.Image() = Image.FromFile(OpenFileDialog1.FileName)
            FStrm.Close()
            ImagePath = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As EventArgs)
        OpenFileDialog1.FileName = String.Empty
        OpenFileDialog1.Filter = Ⴌ.ႪႹ
        OpenFileDialog1.ShowDialog()
        PictureBox2.BackgroundImageLayout = Windows.Forms.ImageLayout.Center
        Dim FStrm As Stream
        If OpenFileDialog1.FileName <> Ⴌ.Ⴎ.ႷႰ Then
            FStrm = File.OpenRead(OpenFileDialog1.FileName)
            PictureBox2.Image() = Image.FromFile(OpenFileDialog1.FileName)
            FStrm.Close()
            ImagePath = OpenFileDialog1.FileName
        End If
    End Sub
    Private Sub Name_Txt_Leave(ByVal sender As Object, ByVal e As EventArgs)
        ' The name is proper-cased unless it is already all capitals. For example, "john SMITH"
        ' becomes "John Smith", while "ACME" stays as it is.
        If Name_Txt.Text.Trim <> Name_Txt.Text.Trim.ToUpper Then Name_Txt.Text = Trim(StrConv(Name_Txt.Text.Trim, vbProperCase, 0))
        If Save_Btn.Text = Ⴌ.ႰႹ Then
            ' In this Save_Btn state, a single existing match is reported. In the other state, one
            ' match is tolerated and only two or more are reported.
            If Db.CountRows(Ⴌ.ႭႥ + Replace(Name_Txt.Text.Trim, "'", "''") + Ⴌ.ႪႪ) = 1 Then
                MsgBox(Ⴌ.ႪႰ, , Ⴌ.ႤႭ)
                Name_Txt.Focus()
            End If
        Else
            If Db.CountRows(Ⴌ.ႥႳ + Replace(Name_Txt.Text.Trim, "'", "''") + Ⴌ.ႳႭ) > 1 Then
                MsgBox(Ⴌ.ႪႩ, , Ⴌ.ႩႳ)
                Name_Txt.Focus()
            End If
        End If
    End Sub
    Private Sub Name_Txt_Click(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub Name_Txt_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub Name_Txt_Validating(ByVal sender As Object, ByVal e As EventArgs)
        ' The alias is copied from the trimmed name only while Save_Btn shows Ⴌ.ႩႩ.
        If Save_Btn.Text = Ⴌ.ႩႩ Then Alias_Txt.Text = Name_Txt.Text.Trim
    End Sub
    Private Sub Form_Deactivate(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Windows.Forms.SendKeys.Send(Ⴌ.ႬႰ)
        Catch ex As InvalidOperationException
            ' An InvalidOperationException exception will be raised if focus is not 
            ' set to a valid window or control.
        End Try
    End Sub
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs)
    End Sub
    Private Sub Form_FormClosing(ByVal sender As Object, ByVal e As EventArgs)
        ' Release is skipped when Connections is Nothing, and the same check guards Dispose.
        Helper.Connections?.Release()
        If Helper.Connections IsNot Nothing Then
            Helper.Connections.Dispose()
        End If
    End Sub
    Private Sub CreditLimit_Txt_Leave(ByVal sender As Object, ByVal e As EventArgs)
        ' Text without letters, such as "5000", equals its uppercase form and is left untouched.
        If CreditLimit_Txt.Text <> CreditLimit_Txt.Text.ToUpper Then CreditLimit_Txt.Text = StrConv(CreditLimit_Txt.Text, vbProperCase, 0)
    End Sub
    Private Sub CreditLimit_Txt_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    Private Sub Cr_Days_Txt_Leave(ByVal sender As Object, ByVal e As EventArgs)
        If Cr_Days_Txt.Text <> Cr_Days_Txt.Text.ToUpper Then Cr_Days_Txt.Text = StrConv(Cr_Days_Txt.Text, vbProperCase, 0)
    End Sub
    Private Sub Cr_Days_Txt_Click(ByVal sender As Object, ByVal e As EventArgs)

    End Sub
    Private Sub Phone_Txt_Leave(ByVal sender As Object, ByVal e As EventArgs)
        If Phone_Txt.Text <> Phone_Txt.Text.ToUpper Then Phone_Txt.Text = StrConv(Phone_Txt.Text, vbProperCase, 0)
    End Sub
    Private Sub Email_Txt_Leave(ByVal sender As Object, ByVal e As EventArgs)
        ' Mixed-case input such as "ann@x" becomes "Ann@x"; text already all in capitals is kept.
        If Email_Txt.Text <> Email_Txt.Text.ToUpper Then Email_Txt.Text = StrConv(Email_Txt.Text, vbProperCase, 0)
    End Sub
    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Only the displayed image is dropped; ImagePath keeps its value.
        PictureBox1.Image() = Nothing
    End Sub
    Private Sub PictureBox2_DoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        PictureBox2.Image() = Nothing
    End Sub
    Private Sub RefreshForm()
        ' Controls lists only direct children, so text boxes placed inside panels or group boxes
        ' are not cleared.
        For Each t In Controls.OfType(Of TextBox)()
            t.Clear()
        Next
        PictureBox1.Image = Nothing
        PictureBox2.Image = Nothing
        ImagePath = Nothing
    End Sub
    ''' <summary>
    ''' The same table object is cleared and refilled by Merge with the result of M1.Execute, then
    ''' bound to Customer_Grid again.
    ''' </summary>
    Private Sub FillGrid(ByVal query As String, ByVal source As DataTable)
        source.Clear()
        source.Merge(M1.Execute(query))
        Customer_Grid.DataSource = source
    End Sub
End Class
