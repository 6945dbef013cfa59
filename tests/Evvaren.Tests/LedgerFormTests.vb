Imports System.Reflection
Imports System.Runtime.ExceptionServices

''' <summary>
''' Drives LedgerForm without real input by raising events through its protected On methods. Every
''' test closes the form and the main window in Finally through Done.
''' </summary>
Public Class LedgerFormTests

    ' Raises a control's event the way Windows Forms does, through its protected On... method.
    Private Shared Sub Raise(ByVal c As Control, ByVal method As String, ByVal e As EventArgs)
        Try
            ' GetMethod matches the exact argument type, so a KeyPressEventArgs reaches
            ' OnKeyPress(KeyPressEventArgs) and EventArgs.Empty reaches overloads that take
            ' EventArgs.
            c.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
        Catch ex As TargetInvocationException
            ' Rethrowing the inner exception keeps its type and stack. Assert.Throws and
            ' Record.Exception therefore see the handler's own exception, not
            ' TargetInvocationException.
            ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
        End Try
    End Sub

    Private Shared Sub Done(ByVal f As Form)
        ' Some tests, such as the End test, already dispose the form, so Close runs only while the
        ' form is still live.
        If Not f.IsDisposed Then f.Close()
        MainWindow.Current.Close()
    End Sub

    <Fact>
    Public Sub ActivationStopsAtItsHiddenKeysBeforeMarkingTheFunction()
        Dim f = Ui.OpenScreen(Of LedgerForm)(Function(m) m.LedgerFormButton)
        Try
            ' SendKeys.Send(Ⴌ.ႬႼ) is given Nothing: NullReferenceException, which the Catch does not take.
            Assert.Throws(Of NullReferenceException)(Sub() Raise(f, "OnActivated", EventArgs.Empty))
            Assert.Equal(SystemColors.Control, MainWindow.Current.ႩႼ.BackColor)
            Assert.Throws(Of NullReferenceException)(Sub() Raise(f, "OnDeactivate", EventArgs.Empty))
        Finally
            Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub LeavingAFieldProperCasesItButKeepsCapitals()
        Dim f = Ui.OpenScreen(Of LedgerForm)(Function(m) m.LedgerFormButton)
        Try
            ' Each of the four boxes title-cases lower-case words on leave, and leaves all-capital
            ' text such as NET 30 as typed.
            For Each t In {f.CreditLimit_Txt, f.Cr_Days_Txt, f.Phone_Txt, f.Email_Txt}
                t.Text = "north depot"
                Raise(t, "OnLeave", EventArgs.Empty)
                Assert.Equal("North Depot", t.Text)
                t.Text = "NET 30"
                Raise(t, "OnLeave", EventArgs.Empty)
                Assert.Equal("NET 30", t.Text)
            Next
            ' The name is proper-cased, then the duplicate-name check runs its hidden query.
            f.Name_Txt.Text = "  west yard "
            Assert.IsType(Of Npgsql.PostgresException)(Record.Exception(Sub() Raise(f.Name_Txt, "OnLeave", EventArgs.Empty)))
            ' The text is trimmed and proper-cased before the duplicate check throws, so the
            ' change survives the exception.
            Assert.Equal("West Yard", f.Name_Txt.Text)
        Finally
            Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub TextBoxesRefuseSingleQuotesAndShowFocus()
        Dim f = Ui.OpenScreen(Of LedgerForm)(Function(m) m.LedgerFormButton)
        Try
            Dim quote As New KeyPressEventArgs("'"c), letter As New KeyPressEventArgs("a"c)
            Raise(f.Code_Txt, "OnKeyPress", quote)
            Raise(f.Code_Txt, "OnKeyPress", letter)
            ' Only the quote is marked Handled, so the box swallows it and letters pass through.
            Assert.True(quote.Handled)
            Assert.False(letter.Handled)
            Raise(f.Alias_Txt, "OnEnter", EventArgs.Empty)
            Assert.Equal(Color.PaleTurquoise, f.Alias_Txt.BackColor)
            Assert.Equal(Color.Maroon, f.Alias_Txt.ForeColor)
            Raise(f.Alias_Txt, "OnLeave", EventArgs.Empty)
            ' Compared by ToArgb because Color.Equals also checks a colour's name and known-colour
            ' state, not only its value.
            Assert.Equal(Color.FromArgb(247, 220, 111).ToArgb(), f.Alias_Txt.BackColor.ToArgb())
            Assert.Equal(Color.Black, f.Alias_Txt.ForeColor)
        Finally
            Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub EnterPicksTheSelectedCustomerOrClearsTheCode()
        Dim f = Ui.OpenScreen(Of LedgerForm)(Function(m) m.LedgerFormButton)
        Try
            Dim table As New DataTable()
            table.Columns.Add("code", GetType(Integer))
            table.Columns.Add("name")
            table.Rows.Add(1, "Alpha Stores")
            table.Rows.Add(2, "Bravo Traders")
            f.Customer_Grid.DataSource = table
            ' DoEvents lets the grid build its rows from the DataSource before row 1 is selected.
            Application.DoEvents()
            f.Customer_Grid.Rows(1).Selected = True
            f.Customer_Txt.Focus()
            f.Customer_Txt.Text = "bra"
            Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            ' The selected row wins over the typed text: "bra" gives code 2 and the full name
            ' Bravo Traders, the grid hides and focus moves on.
            Assert.Equal("2", f.CustomerCode_Txt.Text)
            Assert.Equal("Bravo Traders", f.Customer_Txt.Text)
            Assert.False(f.Customer_Grid.Visible)
            Assert.True(f.NextField_Txt.Focused)
            ' A blank customer: code 0, and Enter moves on like Tab.
            f.Customer_Txt.Focus()
            f.Customer_Txt.Text = " "
            Dim enter As New KeyEventArgs(Keys.Enter)
            Raise(f, "OnKeyDown", enter)
            Assert.Equal("0", f.CustomerCode_Txt.Text)
            ' SuppressKeyPress keeps the Enter from also reaching the text box as a keystroke.
            Assert.True(enter.SuppressKeyPress)
            ' A customer that matches no row: nothing is selected, so the code is 0 too.
            table.Clear()
            f.Customer_Txt.Focus()
            f.Customer_Txt.Text = "zulu"
            Raise(f, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal("0", f.CustomerCode_Txt.Text)
            Assert.False(f.Customer_Grid.Visible)
        Finally
            Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub EndSavesAndClosesReleasingTheHelper()
        Dim f = Ui.OpenScreen(Of LedgerForm)(Function(m) m.LedgerFormButton)
        Dim saves = 0
        ' Counts every Save_Btn click made while the End key is handled.
        AddHandler f.Save_Btn.Click, Sub() saves += 1
        Try
            Raise(f, "OnKeyDown", New KeyEventArgs(Keys.End))
            Assert.Equal(1, saves)
            ' End saves once and then disposes the form, so Done skips its Close.
            Assert.True(f.IsDisposed)
        Finally
            Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub PictureBoxesTakeAPickedImageAndClearOnDoubleClick()
        Dim f = Ui.OpenScreen(Of LedgerForm)(Function(m) m.LedgerFormButton)
        Dim png = IO.Path.GetTempFileName()
        Using b As New Bitmap(3, 3) : b.Save(png, Imaging.ImageFormat.Png) : End Using
        Dim pick As String = Nothing
        ' This Windows Forms timer ticks on the UI thread while the dialog runs modally. Every 50
        ' ms it sets OpenFileDialog1.FileName to pick and closes any form whose type is named
        ' DialogForm.
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each d In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "DialogForm").ToList()
                                   f.OpenFileDialog1.FileName = pick
                                   d.Close()
                               Next
                           End Sub
        t.Start()
        Try
            For Each p In {f.PictureBox1, f.PictureBox2}
                pick = Nothing
                Raise(p, "OnClick", EventArgs.Empty)
                ' With no file name supplied, the picture box keeps no image.
                Assert.Null(p.Image)
                pick = png
                Raise(p, "OnClick", EventArgs.Empty)
                Assert.NotNull(p.Image)
                ' The picked file is not kept open: it can be opened for writing, unshared.
                Using New IO.FileStream(png, IO.FileMode.Open, IO.FileAccess.ReadWrite, IO.FileShare.None) : End Using
                ' A double-click clears the image again.
                Raise(p, "OnDoubleClick", EventArgs.Empty)
                Assert.Null(p.Image)
            Next
        Finally
            t.Stop()
            Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub LookupsAndDeleteStopAtHiddenStrings()
        Dim f = Ui.OpenScreen(Of LedgerForm)(Function(m) m.LedgerFormButton)
        Try
            ' The group's customer picker: its query is made of hidden strings.
            Assert.IsType(Of Npgsql.PostgresException)(Record.Exception(Sub() Raise(f.ComboBox1, "OnSelectedValueChanged", EventArgs.Empty)))
            ' The picker is already visible when the query fails, so showing it happens before the
            ' query.
            Assert.True(f.CustomerSelectCmd.Visible)
            ' The VAT lookup, likewise.
            f.ComboBox1.Text = "Local"
            Assert.IsType(Of Npgsql.PostgresException)(Record.Exception(Sub() Raise(f.ComboBox1, "OnClick", EventArgs.Empty)))
            ' The failed VAT lookup leaves Vat_G_Cr empty.
            Assert.Equal("", f.Vat_G_Cr.Text)
            ' Delete: the caption matches neither hidden caption, so nothing runs.
            f.Code_Txt.Text = "5"
            ' Ui.Answer returns no message texts and the code stays 5, so the click ran nothing.
            Assert.Empty(Ui.Answer(Sub() f.Action_Btn.PerformClick()))
            Assert.Equal("5", f.Code_Txt.Text)
        Finally
            Done(f)
        End Try
    End Sub

    <Fact>
    Public Sub ResizingFitsTheWorkingArea()
        Dim f = Ui.OpenScreen(Of LedgerForm)(Function(m) m.LedgerFormButton)
        Try
            ' A 20000 by 20000 request is cut down until the width and bottom fit the working area
            ' of the screen that shows the form.
            f.Size = New Size(20000, 20000)
            Assert.True(f.Width <= Screen.FromControl(f).WorkingArea.Width)
            Assert.True(f.Bottom <= Screen.FromControl(f).WorkingArea.Bottom)
        Finally
            Done(f)
        End Try
    End Sub

End Class
