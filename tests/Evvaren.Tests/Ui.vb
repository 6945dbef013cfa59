<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>Drives the program as a user does: opens a screen from the main window, answers its message boxes.</summary>
Public Module Ui

    ''' <summary>Shows the main window and clicks the button that opens screen T.</summary>
    Public Function OpenScreen(Of T As Form)(ByVal button As Func(Of MainWindow, Button)) As T
        Dim main As New MainWindow()
        main.Show()
        Answer(Sub() button(main).PerformClick())
        Dim opened = Application.OpenForms.OfType(Of T)().LastOrDefault()
        Assert.NotNull(opened)
        Return opened
    End Function

    ''' <summary>
    ''' Runs an action; each message box it shows is read and closed (its default button). Returns
    ''' the texts of the boxes, in order.
    ''' </summary>
    Public Function Answer(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                       texts.Add(String.Join("|", box.Controls.Cast(Of Control).Select(Function(c) c.Text).Concat({CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.GetValue(box))})))
                                       box.Close()
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Stop()
            timer.Dispose()
        End Try
        Return texts
    End Function

End Module
