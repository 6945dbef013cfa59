Partial Class MemberRoomForm

    Friend WithEvents a7M8, q4FX, Gc6p, Qa3e, Fw73, i7L3, g4EX, Rg5n, Tt4q, q6W2, Kg06, s7C2, Lw28, d2T0, Hx2j, Re93, e1YB, Mn3f, r5F7, Bz37, z7K3, x9JK, a5L8, Ti38, Cf7t, Dy0e, f5DG, Lm43, s3J5, d0EL, Ga3i As TextBox
    Friend WithEvents Fn7p, x5N1 As ComboBox
    Friend WithEvents d3T8, z2T9, Bi4f, m5N2, LoadButton As Button
    Friend WithEvents w4B2 As Label
    Friend WithEvents i0J4 As CheckBox
    Friend WithEvents r0MQ, g0S8 As PictureBox

    Private Sub InitializeComponent()
        _myclass = New clsFaktura_Edit()
        ' Each box has a label in the cell before it: the TBRM column p2A4 saves it into (Db.InsertMember's order), or
        ' for q6W2 and d0EL the column By36 reads into it. s3J5's label is w4B2, shown and hidden with it.
        Dim captions = {"NO_KTP (ID card)", "NO_HP", "EMAIL", "NO_AGEN", "NO_KASIR", "PIN_EACCOUNT_EWALLET", "NO_PWD", "SISA_MAX_TRX", "NO_VERTUAL", "MASTERMEMBER_ID",
                        "NO_PIN", "NO_PRODUK", "SALDO", "TTL_TRX_DAY", "TTL_TRX_DAY_UN", "CURRENCY_NAME", "KURS_BELI", "KURS_JUAL", "COMMISION", "COMISION_UN", "SLD_DEPOSIT",
                        "NO_REF", "KASIR_ID", "MIN_TRX_TANPA_PIN", "MAX_TRX_TANPA_PIN", "MIN_TRX_NON_TUNAI", "BI_PPN", "SALDO_TTR_RPH", "DETIL_COMMISSION", "NO_DEPOSIT", "RM_NAME (room no.)"}
        Dim boxes = New TextBox(30) {}
        For i = 0 To 30
            Dim caption = Place(Of Label)(captions(i), 2 * i)
            If i = 28 Then w4B2 = caption
            boxes(i) = Place(Of TextBox)("", 2 * i + 1)
        Next
        a7M8 = boxes(0) : q4FX = boxes(1) : Gc6p = boxes(2) : Qa3e = boxes(3) : Fw73 = boxes(4) : i7L3 = boxes(5) : g4EX = boxes(6) : Rg5n = boxes(7)
        Tt4q = boxes(8) : q6W2 = boxes(9) : Kg06 = boxes(10) : s7C2 = boxes(11) : Lw28 = boxes(12) : d2T0 = boxes(13) : Hx2j = boxes(14) : Re93 = boxes(15)
        e1YB = boxes(16) : Mn3f = boxes(17) : r5F7 = boxes(18) : Bz37 = boxes(19) : z7K3 = boxes(20) : x9JK = boxes(21) : a5L8 = boxes(22) : Ti38 = boxes(23)
        Cf7t = boxes(24) : Dy0e = boxes(25) : f5DG = boxes(26) : Lm43 = boxes(27) : s3J5 = boxes(28) : d0EL = boxes(29) : Ga3i = boxes(30)
        Place(Of Label)("NO_SIMPEL", 62) : Fn7p = Place(Of ComboBox)("", 63) : Place(Of Label)("NO_AKUN", 64) : x5N1 = Place(Of ComboBox)("", 65)
        i0J4 = Place(Of CheckBox)("Voucher", 66) : g0S8 = Place(Of PictureBox)("", 67)
        ' The member's photo (By36 loads it, Gg8o saves it) takes three rows of its column.
        r0MQ = Place(Of PictureBox)("", 68) : r0MQ.Height = 80 : r0MQ.BorderStyle = BorderStyle.FixedSingle : r0MQ.SizeMode = PictureBoxSizeMode.Zoom
        d3T8 = Place(Of Button)("Save", 69) : z2T9 = Place(Of Button)("Save", 70) : Bi4f = Place(Of Button)("New room", 71)
        LoadButton = Place(Of Button)("Load room", 73) : m5N2 = Place(Of Button)("Close", 74)
        lbl_camCarat = Place(Of Label)("Carat", 80) : txt_camCarate = Place(Of TextBox)("", 81) : lbl_camWeig = Place(Of Label)("Weight", 82) : txt_Gram = Place(Of TextBox)("", 83)
        lbl_vah = Place(Of Label)("Unit price", 84) : txt_VahidQeymeti = Place(Of TextBox)("", 85) : lbl_camQey = Place(Of Label)("Price", 86) : txt_camQeymet = Place(Of TextBox)("", 87)
        lbl_Count = Place(Of Label)("Count", 88) : txt_Count = Place(Of TextBox)("", 89) : Label6 = Place(Of Label)("Code", 90) : txt_Code = Place(Of TextBox)("", 91)
        lbl_carateDaxil = Place(Of Label)("", 92)
        AddHandler d3T8.Click, AddressOf p2A4
        AddHandler z2T9.Click, AddressOf b8P1
        AddHandler Bi4f.Click, AddressOf k8F2
        AddHandler LoadButton.Click, Sub() By36(CInt(Val(Ga3i.Text)))
        AddHandler m5N2.Click, Sub() Close()
        KeyPreview = True
        ClientSize = New Size(652, 692)
        Text = "Member and room"
    End Sub

    Private Function Place(Of T As {Control, New})(ByVal text As String, ByVal i As Integer) As T
        Dim c As New T With {.Text = text, .Location = New Point(12 + (i Mod 4) * 160, 12 + (i \ 4) * 28), .Size = New Size(150, 24)}
        Controls.Add(c)
        Return c
    End Function

End Class
