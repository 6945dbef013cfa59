' Exposes some of the form's invoice-entry controls as properties whose backing storage is a
' clsFaktura_Edit instance rather than the form itself. Each getter returns the control held in
' _myclass, and each setter stores the new control there. For text boxes, the setter first moves
' the form's shared keyboard and focus handlers off the old control and then onto the new one, so
' the stored control is always the one wired to the form. Label setters only forward the value.
' Every setter is synchronized on the form instance.
Imports System.Runtime.CompilerServices
Imports Evvaren.MainWindow
Partial Public Class MemberRoomForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' These controls are stored directly on the form as WithEvents fields, unlike the
    ''' property-backed controls further down, whose storage lives in _myclass.
    ''' </summary>
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btn_AddMore As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txt_Percent As System.Windows.Forms.TextBox
    Friend WithEvents txt_Main As System.Windows.Forms.TextBox
    Friend WithEvents cmb_Bahpasylar As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txt_Type As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cmb_type2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Txt_Base As System.Windows.Forms.TextBox
    Friend WithEvents txt_Descr As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Holds the controls behind every property in the region below. Each getter and setter
    ''' dereferences it, so it must be assigned before any of those properties is read or written.
    ''' </summary>
    Dim _myclass As clsFaktura_Edit
#Region " Property "
    ''' <summary>
    ''' Label properties forward to _myclass with no event wiring. The Synchronized attribute on the
    ''' setter locks the form instance, so only one thread at a time can run any of these setters on
    ''' the same form.
    ''' </summary>
    Friend Overridable Property lbl_camCarat() As System.Windows.Forms.Label
        Get
            Return _myclass.lbl_camCarat
        End Get
        <MethodImpl(MethodImplOptions.Synchronized)>
        Set(ByVal value As System.Windows.Forms.Label)
            _myclass.lbl_camCarat = value
        End Set
    End Property
    ''' <summary>
    ''' Text box properties follow a detach-then-attach pattern that gives the same wiring a
    ''' WithEvents field would get. The four handlers are shared by every text box in this region,
    ''' so one key or focus routine serves all of them.
    ''' </summary>
    Friend Overridable Property txt_camCarate() As System.Windows.Forms.TextBox
        Get
            Return _myclass.txt_camCarate
        End Get
        <MethodImpl(MethodImplOptions.Synchronized)>
        Set(ByVal value As System.Windows.Forms.TextBox)
            ' Detaching first matters when a control is replaced. Without it, the old box would
            ' keep raising events into this form. If the same box were assigned twice, it would
            ' also end up with two subscriptions, so each keystroke would run Txt_KeyPress twice.
            ' Removing first and then adding always leaves exactly one subscription.
            If _myclass.txt_camCarate IsNot Nothing Then
                RemoveHandler _myclass.txt_camCarate.KeyPress, AddressOf Txt_KeyPress
                RemoveHandler _myclass.txt_camCarate.GotFocus, AddressOf Txt_GotFocus
                RemoveHandler _myclass.txt_camCarate.LostFocus, AddressOf Txt_LostFocus
                RemoveHandler _myclass.txt_camCarate.KeyDown, AddressOf Ctrl_KeyDown
            End If
            ' The control is stored in _myclass before wiring, so the handlers are attached to
            ' whatever that object now holds.
            _myclass.txt_camCarate = value
            ' Assigning Nothing detaches the old box and attaches nothing, which leaves the
            ' property empty and unwired.
            If _myclass.txt_camCarate IsNot Nothing Then
                AddHandler _myclass.txt_camCarate.KeyPress, AddressOf Txt_KeyPress
                AddHandler _myclass.txt_camCarate.GotFocus, AddressOf Txt_GotFocus
                AddHandler _myclass.txt_camCarate.LostFocus, AddressOf Txt_LostFocus
                AddHandler _myclass.txt_camCarate.KeyDown, AddressOf Ctrl_KeyDown
            End If
        End Set
    End Property
    ''' <summary>
    ''' The gram box gets the same four shared handlers plus two of its own, Leave and TextChanged.
    ''' Adding or removing an event here means changing both the detach block and the attach block,
    ''' or the old control keeps stale subscriptions.
    ''' </summary>
    Friend Overridable Property txt_Gram() As System.Windows.Forms.TextBox
        Get
            Return _myclass.txt_Gram
        End Get
        <MethodImpl(MethodImplOptions.Synchronized)>
        Set(ByVal value As System.Windows.Forms.TextBox)
            If _myclass.txt_Gram IsNot Nothing Then
                RemoveHandler _myclass.txt_Gram.KeyPress, AddressOf Txt_KeyPress
                RemoveHandler _myclass.txt_Gram.GotFocus, AddressOf Txt_GotFocus
                RemoveHandler _myclass.txt_Gram.LostFocus, AddressOf Txt_LostFocus
                RemoveHandler _myclass.txt_Gram.KeyDown, AddressOf Ctrl_KeyDown
                ' The two gram-specific handlers are removed in the same pass as the shared ones,
                ' so replacing the box never leaves a TextChanged subscription on the old control.
                RemoveHandler _myclass.txt_Gram.Leave, AddressOf txt_Gram_Leave
                RemoveHandler _myclass.txt_Gram.TextChanged, AddressOf txt_Gram_TextChanged
            End If
            _myclass.txt_Gram = value
            If _myclass.txt_Gram IsNot Nothing Then
                AddHandler _myclass.txt_Gram.KeyPress, AddressOf Txt_KeyPress
                AddHandler _myclass.txt_Gram.GotFocus, AddressOf Txt_GotFocus
                AddHandler _myclass.txt_Gram.LostFocus, AddressOf Txt_LostFocus
                AddHandler _myclass.txt_Gram.KeyDown, AddressOf Ctrl_KeyDown
                AddHandler _myclass.txt_Gram.Leave, AddressOf txt_Gram_Leave
                AddHandler _myclass.txt_Gram.TextChanged, AddressOf txt_Gram_TextChanged
            End If
        End Set
    End Property
    ''' <summary>
    ''' Another plain forwarding label. Reading it returns whatever label _myclass currently holds.
    ''' </summary>
    Friend Overridable Property lbl_camQey() As System.Windows.Forms.Label
        Get
            Return _myclass.lbl_camQey
        End Get
        <MethodImpl(MethodImplOptions.Synchronized)>
        Set(ByVal value As System.Windows.Forms.Label)
            _myclass.lbl_camQey = value
        End Set
    End Property
    ''' <summary>
    ''' Wired with the same four shared handlers as the other text boxes, so its keyboard and focus
    ''' behaviour matches theirs.
    ''' </summary>
    Friend Overridable Property txt_camQeymet() As System.Windows.Forms.TextBox
        Get
            Return _myclass.txt_camQeymet
        End Get
        <MethodImpl(MethodImplOptions.Synchronized)>
        Set(ByVal value As System.Windows.Forms.TextBox)
            If _myclass.txt_camQeymet IsNot Nothing Then
                RemoveHandler _myclass.txt_camQeymet.KeyPress, AddressOf Txt_KeyPress
                RemoveHandler _myclass.txt_camQeymet.GotFocus, AddressOf Txt_GotFocus
                RemoveHandler _myclass.txt_camQeymet.LostFocus, AddressOf Txt_LostFocus
                RemoveHandler _myclass.txt_camQeymet.KeyDown, AddressOf Ctrl_KeyDown
            End If
            _myclass.txt_camQeymet = value
            If _myclass.txt_camQeymet IsNot Nothing Then
                AddHandler _myclass.txt_camQeymet.KeyPress, AddressOf Txt_KeyPress
                AddHandler _myclass.txt_camQeymet.GotFocus, AddressOf Txt_GotFocus
                AddHandler _myclass.txt_camQeymet.LostFocus, AddressOf Txt_LostFocus
                AddHandler _myclass.txt_camQeymet.KeyDown, AddressOf Ctrl_KeyDown
            End If
        End Set
    End Property
    ''' <summary>
    ''' Only forwards the label to _myclass, like the other label properties.
    ''' </summary>
    Friend Overridable Property lbl_carateDaxil() As System.Windows.Forms.Label
        Get
            Return _myclass.lbl_carateDaxil
        End Get
        <MethodImpl(MethodImplOptions.Synchronized)>
        Set(ByVal value As System.Windows.Forms.Label)
            _myclass.lbl_carateDaxil = value
        End Set
    End Property
    ''' <summary>
    ''' Forwards to a field of the same name on _myclass.
    ''' </summary>
    Friend Overridable Property Label6() As System.Windows.Forms.Label
        Get
            Return _myclass.Label6
        End Get
        <MethodImpl(MethodImplOptions.Synchronized)>
        Set(ByVal value As System.Windows.Forms.Label)
            _myclass.Label6 = value
        End Set
    End Property
    ''' <summary>
    ''' Only forwards, with no handler wiring.
    ''' </summary>
    Friend Overridable Property lbl_Count() As System.Windows.Forms.Label
        Get
            Return _myclass.lbl_Count
        End Get
        <MethodImpl(MethodImplOptions.Synchronized)>
        Set(ByVal value As System.Windows.Forms.Label)
            _myclass.lbl_Count = value
        End Set
    End Property
    ''' <summary>
    ''' Forwards to _myclass and attaches no events.
    ''' </summary>
    Friend Overridable Property lbl_vah() As System.Windows.Forms.Label
        Get
            Return _myclass.lbl_vah
        End Get
        <MethodImpl(MethodImplOptions.Synchronized)>
        Set(ByVal value As System.Windows.Forms.Label)
            _myclass.lbl_vah = value
        End Set
    End Property
    ''' <summary>
    ''' Gets the shared four-handler wiring. Its KeyDown goes to Ctrl_KeyDown like every other box
    ''' here.
    ''' </summary>
    Friend Overridable Property txt_Count() As System.Windows.Forms.TextBox
        Get
            Return _myclass.txt_Count
        End Get
        <MethodImpl(MethodImplOptions.Synchronized)>
        Set(ByVal value As System.Windows.Forms.TextBox)
            If _myclass.txt_Count IsNot Nothing Then
                RemoveHandler _myclass.txt_Count.KeyPress, AddressOf Txt_KeyPress
                RemoveHandler _myclass.txt_Count.GotFocus, AddressOf Txt_GotFocus
                RemoveHandler _myclass.txt_Count.LostFocus, AddressOf Txt_LostFocus
                RemoveHandler _myclass.txt_Count.KeyDown, AddressOf Ctrl_KeyDown
            End If
            _myclass.txt_Count = value
            If _myclass.txt_Count IsNot Nothing Then
                AddHandler _myclass.txt_Count.KeyPress, AddressOf Txt_KeyPress
                AddHandler _myclass.txt_Count.GotFocus, AddressOf Txt_GotFocus
                AddHandler _myclass.txt_Count.LostFocus, AddressOf Txt_LostFocus
                AddHandler _myclass.txt_Count.KeyDown, AddressOf Ctrl_KeyDown
            End If
        End Set
    End Property
    ''' <summary>
    ''' Plain forwarding label property.
    ''' </summary>
    Friend Overridable Property lbl_camWeig() As System.Windows.Forms.Label
        Get
            Return _myclass.lbl_camWeig
        End Get
        <MethodImpl(MethodImplOptions.Synchronized)>
        Set(ByVal value As System.Windows.Forms.Label)
            _myclass.lbl_camWeig = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the same detach-then-attach sequence, so swapping the box at run time moves all four
    ''' subscriptions to the new control.
    ''' </summary>
    Friend Overridable Property txt_Code() As System.Windows.Forms.TextBox
        Get
            Return _myclass.txt_Code
        End Get
        <MethodImpl(MethodImplOptions.Synchronized)>
        Set(ByVal value As System.Windows.Forms.TextBox)
            If _myclass.txt_Code IsNot Nothing Then
                RemoveHandler _myclass.txt_Code.KeyPress, AddressOf Txt_KeyPress
                RemoveHandler _myclass.txt_Code.GotFocus, AddressOf Txt_GotFocus
                RemoveHandler _myclass.txt_Code.LostFocus, AddressOf Txt_LostFocus
                RemoveHandler _myclass.txt_Code.KeyDown, AddressOf Ctrl_KeyDown
            End If
            _myclass.txt_Code = value
            If _myclass.txt_Code IsNot Nothing Then
                AddHandler _myclass.txt_Code.KeyPress, AddressOf Txt_KeyPress
                AddHandler _myclass.txt_Code.GotFocus, AddressOf Txt_GotFocus
                AddHandler _myclass.txt_Code.LostFocus, AddressOf Txt_LostFocus
                AddHandler _myclass.txt_Code.KeyDown, AddressOf Ctrl_KeyDown
            End If
        End Set
    End Property
    ''' <summary>
    ''' Last text box in the region. Its setter matches the other four-handler boxes, so a change to
    ''' the shared handler set has to be repeated here as well.
    ''' </summary>
    Friend Overridable Property txt_VahidQeymeti() As System.Windows.Forms.TextBox
        Get
            Return _myclass.txt_VahidQeymeti
        End Get
        <MethodImpl(MethodImplOptions.Synchronized)>
        Set(ByVal value As System.Windows.Forms.TextBox)
            If _myclass.txt_VahidQeymeti IsNot Nothing Then
                RemoveHandler _myclass.txt_VahidQeymeti.KeyPress, AddressOf Txt_KeyPress
                RemoveHandler _myclass.txt_VahidQeymeti.GotFocus, AddressOf Txt_GotFocus
                RemoveHandler _myclass.txt_VahidQeymeti.LostFocus, AddressOf Txt_LostFocus
                RemoveHandler _myclass.txt_VahidQeymeti.KeyDown, AddressOf Ctrl_KeyDown
            End If
            _myclass.txt_VahidQeymeti = value
            If _myclass.txt_VahidQeymeti IsNot Nothing Then
                AddHandler _myclass.txt_VahidQeymeti.KeyPress, AddressOf Txt_KeyPress
                AddHandler _myclass.txt_VahidQeymeti.GotFocus, AddressOf Txt_GotFocus
                AddHandler _myclass.txt_VahidQeymeti.LostFocus, AddressOf Txt_LostFocus
                AddHandler _myclass.txt_VahidQeymeti.KeyDown, AddressOf Ctrl_KeyDown
            End If
        End Set
    End Property
#End Region
End Class
