' Declares the form's child controls as WithEvents fields, so that methods of this partial class
' can handle their events through Handles clauses. It also exposes one untyped property that reads
' and writes a single backing field directly.
Partial Public Class MemberRoomForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' WithEvents means that assigning a new control to any of these fields moves the Handles-bound
    ''' event handlers over to that control.
    ''' </summary>
    Friend WithEvents ႥႨ As Global.System.Windows.Forms.Label
    Friend WithEvents ႥႰ As Global.System.Windows.Forms.Label
    Friend WithEvents ႥႣ As Global.System.Windows.Forms.Button
    Friend WithEvents ႥႠ As Global.System.Windows.Forms.Label
    Friend WithEvents ႣႨ As Global.System.Windows.Forms.Label
    Friend WithEvents ႣႣ As Global.System.Windows.Forms.Panel
    Friend WithEvents ႠႼ As Global.System.Windows.Forms.Panel
    Friend WithEvents ႼႨ As Global.System.Windows.Forms.Panel
    Friend WithEvents ႼႷ As Global.System.Windows.Forms.Panel
    Friend WithEvents ႼႤ As Global.System.Windows.Forms.Panel
    Friend WithEvents ႼႼ As Global.System.Windows.Forms.Label
    Friend WithEvents ႰႨႭ As Global.System.Windows.Forms.TextBox
    Friend WithEvents ႰႨႳ As Global.System.Windows.Forms.Label
    Friend WithEvents ႰႨႣ As Global.System.Windows.Forms.Label
    Friend WithEvents ႰႨႼ As Global.System.Windows.Forms.CheckBox
    Friend WithEvents ႰႰႰ As Global.System.Windows.Forms.TextBox
    Friend WithEvents ႰႰႭ As Global.System.Windows.Forms.DataGridView
    Friend WithEvents ႰႰႷ As Global.System.Windows.Forms.TextBox
    Friend WithEvents ႰႰႤ As Global.System.Windows.Forms.TextBox

    ''' <summary>
    ''' These fields are Friend, like the ones above, so any code in the same assembly can reach
    ''' them, not only the form.
    ''' </summary>
    Friend WithEvents Panel1 As Global.System.Windows.Forms.Panel
    Friend WithEvents Panel2 As Global.System.Windows.Forms.Panel
    Friend WithEvents Panel3 As Global.System.Windows.Forms.Panel
    Friend WithEvents Panel4 As Global.System.Windows.Forms.Panel
    Friend WithEvents Panel5 As Global.System.Windows.Forms.Panel
    Friend WithEvents Panel6 As Global.System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As Global.System.Windows.Forms.PictureBox
    Friend WithEvents Panel7 As Global.System.Windows.Forms.Panel
    Friend WithEvents TextBox1 As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label2 As Global.System.Windows.Forms.Label
    Friend WithEvents TextBox2 As Global.System.Windows.Forms.TextBox
    Friend WithEvents TextBox3 As Global.System.Windows.Forms.TextBox
    Friend WithEvents TextBox4 As Global.System.Windows.Forms.TextBox
    Friend WithEvents Label3 As Global.System.Windows.Forms.Label

    ''' <summary>
    ''' The property has no As clause, so its type is Object. The getter and setter pass the value
    ''' straight through to ႰႷႰ without checking it, so any value, including Nothing, is stored as
    ''' given.
    ''' </summary>
    Property Ⴍ()
        Get
            Return ႰႷႰ
        End Get
        Set(ByVal value)
            ႰႷႰ = value
        End Set
    End Property
End Class
