Public Class MainWindowTests
    Implements IDisposable

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In Application.OpenForms.Cast(Of Form).ToList() : f.Close() : Next
    End Sub

    <Fact>
    Public Sub EachButtonOpensItsScreen()
        Ui.OpenScreen(Of q0GF)(Function(m) m.q0GFButton)
        Ui.OpenScreen(Of w8N7FiB)(Function(m) m.w8N7FiBButton)
        Ui.OpenScreen(Of Yw1j)(Function(m) m.Yw1jButton)
        Ui.OpenScreen(Of LedgerForm)(Function(m) m.LedgerFormButton)
        Ui.OpenScreen(Of Data_Pasien)(Function(m) m.Data_PasienButton)
        ' Its constructor stops at a hidden name (DocumentationTouteCompilation.vb, the Resize
        ' handler that the designer's ClientSize raises), so the screen is never made.
        Dim main As New g1WR()
        main.Show()
        Assert.Throws(Of MissingMemberException)(Sub() main.DocumentationTouteCompilationButton.PerformClick())
    End Sub

    <Fact>
    Public Sub AScreenThatStopsAtAHiddenStringShowsTheMessageAndStaysOpen()
        Dim main As New g1WR()
        main.Show()
        Dim shown = Ui.Answer(Sub() main.Yw1jButton.PerformClick())
        Assert.Contains("invalid expression", Assert.Single(shown))
        Assert.True(Application.OpenForms.OfType(Of Yw1j).Single().Visible)
        Assert.True(main.Visible)
    End Sub

End Class
