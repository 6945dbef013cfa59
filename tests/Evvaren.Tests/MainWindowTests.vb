''' <summary>
''' Clicks the main window's screen buttons through Ui.OpenScreen and checks the layout of each
''' screen that opens: it must lie inside its screen's working area, its visible unnamed controls
''' must not overlap, and each text box, combo box or date picker among them needs a label just to
''' its left. Dispose closes every open form after each test, so forms left by one test cannot match
''' a later lookup in Application.OpenForms.
''' </summary>
Public Class MainWindowTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies the forms first, because closing a form changes Application.OpenForms
        ' while the loop walks it.
        For Each f In Application.OpenForms.Cast(Of Form).ToList() : f.Close() : Next
    End Sub

    <Fact>
    Public Sub EachButtonOpensItsScreenWithItsFieldsLabelledAndNoControlCoveringAnother()
        Dim screens As Form() = {Ui.OpenScreen(Of MemberRoomForm)(Function(m) m.MemberRoomFormButton), Ui.OpenScreen(Of TransactionForm)(Function(m) m.TransactionFormButton), Ui.OpenScreen(Of OfficeLedgerForm)(Function(m) m.OfficeLedgerFormButton),
                                 Ui.OpenScreen(Of LedgerForm)(Function(m) m.LedgerFormButton), Ui.OpenScreen(Of Data_Pasien)(Function(m) m.Data_PasienButton)}
        For Each f In screens
            Assert.True(Screen.FromControl(f).WorkingArea.Contains(f.Bounds), f.Text)
            ' What the designer parts place (TransactionForm's own product layout names its controls).
            Dim placed = f.Controls.Cast(Of Control).Where(Function(c) c.Visible AndAlso c.Name = "").ToList()
            For Each c In placed
                Assert.Empty(placed.Where(Function(o) o IsNot c AndAlso o.Bounds.IntersectsWith(c.Bounds)))
                If TypeOf c Is TextBoxBase OrElse TypeOf c Is ComboBox OrElse TypeOf c Is DateTimePicker Then
                    ' A label passes when its right edge is 0 to 12 pixels left of the field and
                    ' the tops differ by less than 8. For example, label Right 100 with field Left
                    ' 108 and tops 20 and 25 passes, but field Left 115 does not.
                    Assert.True(placed.OfType(Of Label).Any(Function(l) l.Text <> "" AndAlso l.Right <= c.Left AndAlso c.Left - l.Right <= 12 AndAlso Math.Abs(l.Top - c.Top) < 8), f.Text & ": no label before the field at " & c.Location.ToString)
                End If
            Next
        Next
        ' Its constructor stops at a hidden name (DocumentationTouteCompilation.vb, the Resize
        ' handler that the designer's ClientSize raises), so the screen is never made.
        Dim main As New MainWindow()
        main.Show()
        Assert.Throws(Of MissingMemberException)(Sub() main.DocumentationTouteCompilationButton.PerformClick())
    End Sub

    <Fact>
    Public Sub AScreenThatStopsAtAHiddenStringShowsTheMessageAndStaysOpen()
        Dim main As New MainWindow()
        main.Show()
        Dim shown = Ui.Answer(Sub() main.OfficeLedgerFormButton.PerformClick())
        Assert.Contains("invalid expression", Assert.Single(shown))
        Assert.True(Application.OpenForms.OfType(Of OfficeLedgerForm).Single().Visible)
        Assert.True(main.Visible)
    End Sub

End Class
