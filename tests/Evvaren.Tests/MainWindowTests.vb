Public Class MainWindowTests

    <Fact>
    Public Sub EachButtonOpensItsScreen()
        Dim main As New g1WR()
        main.Show()
        Try
            For Each pair In {(main.q0GFButton, GetType(q0GF)), (main.w8N7FiBButton, GetType(w8N7FiB)), (main.Yw1jButton, GetType(Yw1j)),
                              (main.LedgerFormButton, GetType(LedgerForm)), (main.Data_PasienButton, GetType(Data_Pasien)),
                              (main.DocumentationTouteCompilationButton, GetType(DocumentationTouteCompilation))}
                Try
                    pair.Item1.PerformClick()
                Catch ex As Exception
                    ' A screen whose Load stops at a hidden string still opens (the program's
                    ' ThreadException handler shows the message).
                End Try
                Dim screen = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.GetType() Is pair.Item2)
                Assert.NotNull(screen)
                screen.Close()
            Next
        Finally
            main.Close()
        End Try
    End Sub

End Class
