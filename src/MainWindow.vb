''' <summary>
''' The main window: one button for each screen, and the function buttons that a screen marks as
''' the current one.
''' </summary>
Public Class MainWindow

    ''' <summary>The main window that is open; screens keep it in their helper set.</summary>
    Friend Shared Current As MainWindow

    Private Shared AssemblyResolveRegistered As Boolean

    ''' <summary>The helper set a screen keeps.</summary>
    Public Structure ScreenHelpers
        Public ႥႥ As String
        Public RoomNumber As Integer
        Public WindowFit As AjustFenetre
        Public MainWindow As MainWindow
        Public FunctionName As String
        Public ႷႰ As Integer
        Public Data As Db
        Public Connections As Db
    End Structure

    Shared Sub New()
        AddHandler Application.ThreadException, Sub(s, e) MessageBox.Show(e.Exception.Message)
    End Sub

    Public Sub New()
        InitializeComponent()
        Current = Me
        Db.ApplySchema()
    End Sub

    ''' <summary>Marks one function button as the current one.</summary>
    Public Sub MarkCurrent(ByVal item As Button)
        For Each b In {ႩႼ, ႭႩ, ႰႩ, ႭႳ, ႩႥ, ႥႩ, ႥႭ}
            b.BackColor = If(b Is item, SystemColors.Highlight, SystemColors.Control)
        Next
    End Sub

    ''' <summary>Registers OfficeLedgerForm.ResolveAssembly on AssemblyResolve, once.</summary>
    Public Shared Sub RegisterAssemblyResolve()
        If AssemblyResolveRegistered Then Exit Sub
        AssemblyResolveRegistered = True
        AddHandler AppDomain.CurrentDomain.AssemblyResolve, AddressOf OfficeLedgerForm.ResolveAssembly
    End Sub

    ' The shared handlers of the screens' text boxes: no single quote, focus colours, Enter as Tab.
    Public Shared Sub Txt_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs)
        If e.KeyChar = Chr(39) Then e.Handled = True
    End Sub

    Public Shared Sub Txt_GotFocus(ByVal sender As Object, ByVal e As EventArgs)
        Dim K As TextBox = sender
        K.BackColor = Color.PaleTurquoise
        K.ForeColor = Color.Maroon
        K.SelectAll()
    End Sub

    Public Shared Sub Txt_LostFocus(ByVal sender As Object, ByVal e As EventArgs)
        Dim K As TextBox = sender
        K.BackColor = Color.FromArgb(247, 220, 111)
        K.ForeColor = Color.Black
    End Sub

    Public Shared Sub Ctrl_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
        If e.KeyCode = Keys.Enter Then e.SuppressKeyPress = True : SendKeys.Send("{TAB}")
    End Sub

    Private Sub Screen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles MemberRoomFormButton.Click, TransactionFormButton.Click, OfficeLedgerFormButton.Click, LedgerFormButton.Click, Data_PasienButton.Click, DocumentationTouteCompilationButton.Click
        Dim f As Form
        If sender Is MemberRoomFormButton Then
            f = New MemberRoomForm() With {.Ⴍ = New Db()}
        ElseIf sender Is TransactionFormButton Then
            f = New TransactionForm() With {.Ⴍ = New Db(), .Database = New Db(), .Record = New TransactionForm.ModuleRecord()}
        ElseIf sender Is OfficeLedgerFormButton Then
            f = New OfficeLedgerForm()
        ElseIf sender Is LedgerFormButton Then
            f = New LedgerForm()
        ElseIf sender Is Data_PasienButton Then
            f = New Data_Pasien()
        Else
            f = New DocumentationTouteCompilation() With {.pParentForm = Me}
        End If
        f.Show()
    End Sub

End Class

''' <summary>The window-fit helper: Fit keeps a form inside the working area of its screen.</summary>
Public Class AjustFenetre
    Public Sub Fit(ByVal f As Form)
        If f.WindowState <> FormWindowState.Normal Then Exit Sub
        Dim area = Screen.FromControl(f).WorkingArea
        f.Size = New Size(Math.Min(f.Width, area.Width), Math.Min(f.Height, area.Height))
        f.Location = New Point(Math.Max(area.Left, Math.Min(f.Left, area.Right - f.Width)), Math.Max(area.Top, Math.Min(f.Top, area.Bottom - f.Height)))
    End Sub
End Class
