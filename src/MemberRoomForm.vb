<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class MemberRoomForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Container whose components Dispose releases when the form is disposed explicitly.
    ''' </summary>
    Private Ⴈ As System.ComponentModel.IContainer
    Private Ⴄ As System.Windows.Forms.Button
    Private Ⴓ As System.Windows.Forms.OpenFileDialog
    Private Ⴀ As System.Windows.Forms.Button
    Private Ⴜ As System.Windows.Forms.Button
    Private ႰႨ As System.Windows.Forms.Label
    Private ႰႰ As System.Windows.Forms.Label
    Private ႰႤ As System.Windows.Forms.GroupBox
    Private ႰႳ As System.Windows.Forms.Button
    Private ႰႠ As System.Windows.Forms.Label
    Private ႭႨ As System.Windows.Forms.TextBox
    Private ႭႰ As System.Windows.Forms.TextBox
    Private ႭႠ As System.Windows.Forms.TextBox
    Private ႭႼ As System.Windows.Forms.TextBox
    Private ႷႭ As System.Windows.Forms.TextBox
    Private ႷႥ As System.Windows.Forms.TextBox
    Private ႤႰ As System.Windows.Forms.ComboBox
    Private ႤႷ As System.Windows.Forms.Label
    Private ႤႣ As System.Windows.Forms.TextBox
    Private ႤႼ As System.Windows.Forms.Label
    Private ႳႨ As System.Windows.Forms.ComboBox
    Private ႳႷ As System.Windows.Forms.Label
    Private ႳႳ As System.Windows.Forms.Label
    Private ႳႥ As System.Windows.Forms.TextBox
    Private ႳႣ As System.Windows.Forms.TextBox
    Private ႳႼ As System.Windows.Forms.TextBox
    Private ႥႼ As System.Windows.Forms.Label
    Private ႣႭ As System.Windows.Forms.Panel
    Private ႠႤ As System.Windows.Forms.Panel


    ''' <summary>
    ''' Starts as an empty string, set in the constructor.
    ''' </summary>
    Private ႰႰႥ As String


    Public ႰႰႼ As System.Windows.Forms.Form

    Public ႰႭႨ As String
    Public ႰႭႰ As String

    ''' <summary>
    ''' Starts False, set in the constructor.
    ''' </summary>
    Public ႰႭႭ As Boolean

    Public ႰႭႷ As System.Windows.Forms.Form

    Public ႰႭႤ As String

    Private ႰႭႣ As Object
    Private ႰႷႰ As Object

    ''' <summary>
    ''' The constructor sets this field's members before InitializeComponent runs.
    ''' </summary>
    Private Helper As MainWindow.ScreenHelpers

    'Constructor.
    Public Sub New()
        ' All defaults are assigned before InitializeComponent, so they already hold these values
        ' when the designer code runs.
        Helper.ႥႥ = String.Empty
        ႰႰႥ = String.Empty
        Helper.RoomNumber = 0
        ' Each form instance gets its own AjustFenetre object.
        Helper.WindowFit = New AjustFenetre()
        ႰႭႨ = Eb30.d3Y5(Nothing, 439019154, 10, 3)
        ႰႭႰ = Eb30.d3Y5(Nothing, 439019158, 5, 7)
        ႰႭႭ = False
        ' Captures whatever MainWindow.Current holds at construction time.
        Helper.MainWindow = MainWindow.Current
        Helper.FunctionName = String.Empty
        ' Each form instance creates its own Db object.
        Helper.Connections = New Db()


        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only when disposing is True, meaning an explicit Dispose
            ' call rather than finalization. The null check covers a container that was never
            ' created.
            If disposing AndAlso Ⴈ IsNot Nothing Then
                Ⴈ.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form's cleanup still runs if disposing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
