Partial Class MemberRoomForm

    Friend WithEvents txt_NoKtp, txt_NoHp, txt_Email, txt_NoAgen, txt_NoKasir, txt_PinEwallet, txt_NoPwd, txt_SisaMaxTrx, txt_NoVertual, txt_MasterMemberId, txt_NoPin, txt_NoProduk, txt_Saldo, txt_TtlTrxDay, txt_TtlTrxDayUn, txt_CurrencyName, txt_KursBeli, txt_KursJual, txt_Commision, txt_ComisionUn, txt_SldDeposit, txt_NoRef, txt_KasirId, txt_MinTrxTanpaPin, txt_MaxTrxTanpaPin, txt_MinTrxNonTunai, txt_BiPpn, txt_SaldoTtrRph, txt_DetilCommission, txt_NoDeposit, txt_RoomNo As TextBox
    Friend WithEvents cmb_NoSimpel, cmb_NoAkun As ComboBox
    Friend WithEvents btn_Save, btn_SaveWithGuid, btn_NewRoom, btn_Close, btn_LoadRoom As Button
    Friend WithEvents lbl_DetilCommission As Label
    Friend WithEvents chk_Voucher As CheckBox
    Friend WithEvents pic_Photo, pic_Media As PictureBox

    Private Sub InitializeComponent()
        _myclass = New clsFaktura_Edit()
        ' Each box has a label in the cell before it: the TBRM column SaveMember saves it into (Db.InsertMember's order), or
        ' for txt_MasterMemberId and txt_NoDeposit the column By36 reads into it. txt_DetilCommission's label is lbl_DetilCommission, shown and hidden with it.
        Dim captions = {"NO_KTP (ID card)", "NO_HP", "EMAIL", "NO_AGEN", "NO_KASIR", "PIN_EACCOUNT_EWALLET", "NO_PWD", "SISA_MAX_TRX", "NO_VERTUAL", "MASTERMEMBER_ID",
                        "NO_PIN", "NO_PRODUK", "SALDO", "TTL_TRX_DAY", "TTL_TRX_DAY_UN", "CURRENCY_NAME", "KURS_BELI", "KURS_JUAL", "COMMISION", "COMISION_UN", "SLD_DEPOSIT",
                        "NO_REF", "KASIR_ID", "MIN_TRX_TANPA_PIN", "MAX_TRX_TANPA_PIN", "MIN_TRX_NON_TUNAI", "BI_PPN", "SALDO_TTR_RPH", "DETIL_COMMISSION", "NO_DEPOSIT", "RM_NAME (room no.)"}
        Dim boxes = New TextBox(30) {}
        For i = 0 To 30
            Dim caption = Place(Of Label)(captions(i), 2 * i)
            If i = 28 Then lbl_DetilCommission = caption
            boxes(i) = Place(Of TextBox)("", 2 * i + 1)
        Next
        txt_NoKtp = boxes(0) : txt_NoHp = boxes(1) : txt_Email = boxes(2) : txt_NoAgen = boxes(3) : txt_NoKasir = boxes(4) : txt_PinEwallet = boxes(5) : txt_NoPwd = boxes(6) : txt_SisaMaxTrx = boxes(7)
        txt_NoVertual = boxes(8) : txt_MasterMemberId = boxes(9) : txt_NoPin = boxes(10) : txt_NoProduk = boxes(11) : txt_Saldo = boxes(12) : txt_TtlTrxDay = boxes(13) : txt_TtlTrxDayUn = boxes(14) : txt_CurrencyName = boxes(15)
        txt_KursBeli = boxes(16) : txt_KursJual = boxes(17) : txt_Commision = boxes(18) : txt_ComisionUn = boxes(19) : txt_SldDeposit = boxes(20) : txt_NoRef = boxes(21) : txt_KasirId = boxes(22) : txt_MinTrxTanpaPin = boxes(23)
        txt_MaxTrxTanpaPin = boxes(24) : txt_MinTrxNonTunai = boxes(25) : txt_BiPpn = boxes(26) : txt_SaldoTtrRph = boxes(27) : txt_DetilCommission = boxes(28) : txt_NoDeposit = boxes(29) : txt_RoomNo = boxes(30)
        Place(Of Label)("NO_SIMPEL", 62) : cmb_NoSimpel = Place(Of ComboBox)("", 63) : Place(Of Label)("NO_AKUN", 64) : cmb_NoAkun = Place(Of ComboBox)("", 65)
        chk_Voucher = Place(Of CheckBox)("Voucher", 66) : pic_Media = Place(Of PictureBox)("", 67)
        ' The member's photo (By36 loads it, SavePhoto saves it) takes three rows of its column.
        pic_Photo = Place(Of PictureBox)("", 68) : pic_Photo.Height = 80 : pic_Photo.BorderStyle = BorderStyle.FixedSingle : pic_Photo.SizeMode = PictureBoxSizeMode.Zoom
        btn_Save = Place(Of Button)("Save", 69) : btn_SaveWithGuid = Place(Of Button)("Save", 70) : btn_NewRoom = Place(Of Button)("New room", 71)
        btn_LoadRoom = Place(Of Button)("Load room", 73) : btn_Close = Place(Of Button)("Close", 74)
        lbl_camCarat = Place(Of Label)("Carat", 80) : txt_camCarate = Place(Of TextBox)("", 81) : lbl_camWeig = Place(Of Label)("Weight", 82) : txt_Gram = Place(Of TextBox)("", 83)
        lbl_vah = Place(Of Label)("Unit price", 84) : txt_VahidQeymeti = Place(Of TextBox)("", 85) : lbl_camQey = Place(Of Label)("Price", 86) : txt_camQeymet = Place(Of TextBox)("", 87)
        lbl_Count = Place(Of Label)("Count", 88) : txt_Count = Place(Of TextBox)("", 89) : Label6 = Place(Of Label)("Code", 90) : txt_Code = Place(Of TextBox)("", 91)
        lbl_carateDaxil = Place(Of Label)("", 92)
        AddHandler btn_Save.Click, AddressOf SaveMember
        AddHandler btn_SaveWithGuid.Click, AddressOf SaveMemberWithGuid
        AddHandler btn_NewRoom.Click, AddressOf ResetFields
        AddHandler btn_LoadRoom.Click, Sub() By36(CInt(Val(txt_RoomNo.Text)))
        AddHandler btn_Close.Click, Sub() Close()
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
