''' <summary>
''' Starts the program and runs MainWindow's message loop, returning when that window closes;
''' DialogControls is a structure that bundles one dialog's labels, combo box, text boxes, buttons,
''' XML document and caption.
''' </summary>
Friend Module MainModule
    ''' <summary>
    ''' Windows Forms needs a single-threaded apartment on its UI thread for COM-based features such
    ''' as the clipboard and drag-and-drop.
    ''' </summary>
    <STAThread>
    Public Sub Main()
        Application.Run(New MainWindow())
    End Sub

    ''' <summary>
    ''' Auto layout lets the runtime choose the field order, so this structure can't be marshalled
    ''' to unmanaged code.
    ''' </summary>
    <Runtime.InteropServices.StructLayout(Runtime.InteropServices.LayoutKind.Auto)>
    Friend Structure DialogControls
        Friend Label1 As System.Windows.Forms.Label
        Friend Label2 As System.Windows.Forms.Label
        Friend ComboBox1 As System.Windows.Forms.ComboBox
        Friend TextBox1 As System.Windows.Forms.TextBox
        Friend Button1 As System.Windows.Forms.Button
        Friend Button2 As System.Windows.Forms.Button
        Friend Button3 As System.Windows.Forms.Button
        Friend Button4 As System.Windows.Forms.Button
        Friend Button5 As System.Windows.Forms.Button
        Friend Label3 As System.Windows.Forms.Label
        Friend TextBox2 As System.Windows.Forms.TextBox
        Friend Label4 As System.Windows.Forms.Label
        Friend TextBox3 As System.Windows.Forms.TextBox
        Friend Document As System.Xml.XmlDocument
        Friend Caption As String
    End Structure

End Module
