' Manages one member room record on this form: By36 looks up a room by number and fills the
' fields, and SaveMember checks the entered ID and inserts a new record. After a successful
' insert, SaveMember keeps the ID and room number in ႰႭႨ and ႰႭႰ before ResetFields overwrites
' them. ResetFields then puts back the placeholders and the "NEW Room" caption. The form either
' closes or passes a reload command through Es41. The helper object's RoomNumber and the trimmed
' txt_NoKtp text tie the steps together, because the text also names the picture files.
Partial Public Class MemberRoomForm
    Inherits System.Windows.Forms.Form

    Public Sub Es41(ByVal command As String, ByVal value As Object)
        ' The target is held as Object, so the call to n is late-bound. It is resolved at run time
        ' and fails only then if the member is absent.
        Dim target As Object = ႰႭႷ
        target.n(command, value)
    End Sub

    ''' <summary>
    ''' Puts every field back to its placeholder text. txt_SisaMaxTrx and txt_NoPwd are set twice, so they end
    ''' as "CONFIRMED" and "PRICE".
    ''' </summary>
    Private Sub ResetFields()
        txt_NoKtp.Text = "NEW_MEMBER"
        txt_NoDeposit.Text = "ENCRYPTED"
        cmb_NoAkun.Text = "CONFIRMED"
        txt_NoHp.Text = "ENCRYPTED"
        txt_Email.Text = "CONFIRMED"
        txt_NoKasir.Text = "ENCRYPTED"
        txt_NoAgen.Text = "Personal"
        txt_PinEwallet.Text = "CHANGE_PWD"
        txt_NoPwd.Text = "Personal"
        txt_SisaMaxTrx.Text = "SYSDDE"
        txt_NoVertual.Text = "CONFIRMED"
        txt_MasterMemberId.Text = "Personal"
        txt_NoPin.Text = "NEW_DATE"
        txt_NoProduk.Text = "NEW_DATE"
        txt_Saldo.Text = "CONFIRMED"
        txt_TtlTrxDay.Text = "ISPPAYCHANGE"
        txt_TtlTrxDayUn.Text = "ISCHANGERATE"
        txt_CurrencyName.Text = "ISCHANGERATE"
        txt_KursBeli.Text = "NEW_MEMBER"
        txt_ComisionUn.Text = "ENCRYPTED"
        txt_KursJual.Text = "CONFIRMED"
        txt_Commision.Text = "CHANGE_PWD"
        txt_SisaMaxTrx.Text = "CONFIRMED"
        txt_NoPwd.Text = "PRICE"
        txt_DetilCommission.Text = "REPORT"
        ' Val(0) is 0, so the balance box shows "0". This matches the nonzero test that By36
        ' uses to show txt_DetilCommission.
        txt_SaldoTtrRph.Text = CStr(Val(0))
        btn_Save.Text = ""
        btn_SaveWithGuid.Text = ""
        ' Puts the cursor back in the ID box so the next entry starts there.
        txt_NoKtp.Focus()
        Helper.Connections.Pool.Clear()
        ' Restores the caption that By36 replaces with "SYSCONFIG" when a room is loaded.
        btn_NewRoom.Text = "NEW Room"
        ShowNextRoomNumber()
    End Sub

    ''' <summary>
    ''' Loads the room whose name matches roomNumber. The button captions change before the query,
    ''' so they change even when no row is found, and in that case every field keeps its old text.
    ''' </summary>
    Public Sub By36(ByVal roomNumber As Integer)
        Dim query As String = String.Empty
        btn_NewRoom.Text = "SYSCONFIG"
        btn_SaveWithGuid.Visible = True
        btn_Save.Text = "COMMAND01"
        btn_SaveWithGuid.Text = "COMMAND02"
        Dim voucherFlag As String = String.Empty
        ' Closes a connection left open so that the open below starts from a known state.
        If Ⴍ.RoomConnection.State = ConnectionState.Open Then Ⴍ.CloseRoomConnection()
        ' LIKE has no wildcard here, so the integer's text must match RM_NAME as a whole. For
        ' example, 12 gives LIKE '12'.
        query = "SELECT * FROM TBRM WHERE RM_NAME LIKE '" & roomNumber & "'"
        Ⴍ.RoomData.OpenRoomConnection()
        Dim dataAccess As Object = Ⴍ
        Dim ds = New DataSet()
        dataAccess.DOTRANSA(ds, query)
        ' Every read below uses row 0 of its table, so each table that is read needs at least one
        ' row once this test passes.
        If ds.Tables("CHANGE").Rows.Count > 0 Then
            ' This is set only on a hit, and txt_RoomNo reads it back further down.
            Me.Helper.RoomNumber = roomNumber
            Me.txt_NoKtp.Text = ds.Tables(0).Rows(0)("NO_KTP").ToString().Trim()
            Me.cmb_NoSimpel.Text = ds.Tables(1).Rows(0)("NO_SIMPEL").ToString()
            cmb_NoAkun.Text = ds.Tables(2).Rows(0)("NO_AKUN").ToString()
            ' Val keeps only the leading number, which drops a leading zero, and # prints no zero
            ' digits. So "0812" becomes "+628812", and empty or non-numeric text becomes "+628".
            Me.txt_NoHp.Text = Format(Val(ds.Tables(4).Rows(0)("NO_HP").ToString()), "+628########")
            txt_Email.Text = ds.Tables(2).Rows(0)("EMAIL").ToString()
            txt_NoAgen.Text = ds.Tables(2).Rows(0)("NO_AGEN").ToString()
            txt_NoKasir.Text = ds.Tables(3).Rows(0)("NO_KASIR").ToString()
            txt_PinEwallet.Text = ds.Tables(0).Rows(0)("PIN_EACCOUNT_EWALLET").ToString()
            txt_NoPwd.Text = ds.Tables(5).Rows(0)("NO_PWD").ToString()
            txt_SisaMaxTrx.Text = ds.Tables(2).Rows(0)("SISA_MAX_TRX").ToString()
            txt_NoVertual.Text = ds.Tables(2).Rows(0)("NO_VERTUAL").ToString()
            txt_MasterMemberId.Text = ds.Tables(6).Rows(0)("MASTERMEMBER_ID").ToString()
            txt_NoPin.Text = ds.Tables(6).Rows(0)("NO_PIN").ToString()
            txt_NoProduk.Text = ds.Tables(0).Rows(0)("NO_PRODUK").ToString()
            txt_Saldo.Text = ds.Tables(7).Rows(0)("SALDO").ToString()
            txt_TtlTrxDay.Text = ds.Tables(8).Rows(0)("TTL_TRX_DAY").ToString()
            txt_TtlTrxDayUn.Text = ds.Tables(8).Rows(0)("TTL_TRX_DAY_UN").ToString()
            txt_CurrencyName.Text = ds.Tables(0).Rows(0)("CURRENCY_NAME").ToString()
            txt_KursBeli.Text = ds.Tables(0).Rows(0)("KURS_BELI").ToString()
            txt_KursJual.Text = ds.Tables(0).Rows(0)("KURS_JUAL").ToString()
            txt_Commision.Text = ds.Tables(7).Rows(0)("COMMISION").ToString()
            txt_ComisionUn.Text = ds.Tables(8).Rows(0)("COMISION_UN").ToString()
            txt_SldDeposit.Text = ds.Tables(0).Rows(0)("SLD_DEPOSIT").ToString()
            ' This column is read by position 13, not by name, so its place in table 1 must not
            ' move.
            txt_NoRef.Text = ds.Tables(1).Rows(0).Item(13).ToString()
            txt_NoDeposit.Text = ds.Tables(0).Rows(0)("NO_DEPOSIT").ToString()
            ' Val turns the text into a number, so "" shows as "0" and "7.50" shows as "7.5".
            txt_KasirId.Text = CStr(Val(ds.Tables(0).Rows(0)("KASIR_ID").ToString()))
            txt_MinTrxTanpaPin.Text = CStr(Val(ds.Tables(8).Rows(0)("MIN_TRX_TANPA_PIN").ToString()))
            txt_MaxTrxTanpaPin.Text = CStr(Val(ds.Tables(8).Rows(0)("MAX_TRX_TANPA_PIN").ToString()))
            txt_MinTrxNonTunai.Text = CStr(Val(ds.Tables(8).Rows(0)("MIN_TRX_NON_TUNAI").ToString()))
            txt_BiPpn.Text = CStr(Val(ds.Tables(8).Rows(0)("BI_PPN").ToString()))
            ' Reads the column by position in table 7. The value must match "VOUCHER DATA"
            ' exactly to tick chk_Voucher.
            voucherFlag = ds.Tables(7).Rows(0).Item(11).ToString()
            txt_SaldoTtrRph.Text = CStr(Val(ds.Tables(0).Rows(0)("SALDO_TTR_RPH").ToString()))
            ' Shows txt_DetilCommission and lbl_DetilCommission only for a nonzero balance. Nothing here hides them again.
            If (Val(txt_SaldoTtrRph.Text)) <> 0 Then
                Me.txt_DetilCommission.Visible = True
                Me.lbl_DetilCommission.Visible = True
            End If
            Me.txt_DetilCommission.Text = ds.Tables(7).Rows(0)("DETIL_COMMISSION").ToString()
            If (voucherFlag = "VOUCHER DATA") Then
                chk_Voucher.Checked = True
            Else
                chk_Voucher.Checked = False
            End If
            txt_RoomNo.Text = CStr(Val(Helper.RoomNumber))
            ' The folder under the startup path is created on the first load, so the file checks
            ' below always have a folder to look in.
            If Not System.IO.Directory.Exists(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "PICTURES")) Then
                System.IO.Directory.CreateDirectory(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "PICTURES"))
            End If
            ' The media files are named after the trimmed txt_NoKtp text. If a file is missing, the
            ' control keeps whatever it showed before.
            If (System.IO.File.Exists(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "PICTURES", txt_NoKtp.Text.Trim() & ".JPG"))) Then
                pic_Photo.Load(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "PICTURES", txt_NoKtp.Text.Trim() & ".JPG"))
                ' Update repaints the picture box at once instead of waiting for the next paint
                ' message.
                pic_Photo.Update()
            End If
            If (System.IO.File.Exists(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "PICTURES", txt_NoKtp.Text.Trim() & ".MP3"))) Then
                pic_Media.Load(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "PICTURES", txt_NoKtp.Text.Trim() & ".MP3"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Doubles each single quote so the text can sit inside a '...' SQL literal. For example,
    ''' O'Neil becomes O''Neil. Nothing comes back as Nothing, and &amp; then treats it as empty
    ''' text.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Builds one value list from the form and passes it to InsertMember. The voucher box is stored
    ''' as one of two fixed strings, which By36 reads back to set the tick.
    ''' </summary>
    Private Sub SaveMember()
        Dim voucherFlag As String = String.Empty
        If chk_Voucher.Checked Then
            voucherFlag = "VOUCHER DATA"
        Else
            voucherFlag = "NO_VC"
        End If
        ' The duplicate check runs first, on the trimmed ID. A match stops the save with the
        ' fields left as they were.
        If Ⴍ.CountRows("SELECT * FROM TBRM WHERE NO_KTP='" & SqlText(txt_NoKtp.Text.Trim()) & "'") > 0 Then
            MsgBox("ID CARD HAS RECORDING...!!!", MsgBoxStyle.DefaultButton1, "SORRY")
            txt_NoKtp.Focus()
            Return
        End If
        ' This one ID is always refused, even when no record holds it yet.
        If txt_NoKtp.Text.Trim() = "TRAININGUSER" Then
            MsgBox("Mode Latihan, UserID ini tidak Bisa Melakukan Aksi Insert Berulang Kali dan TIDAK DIPERBOLEHKAN...!!!", MsgBoxStyle.Critical, "sorry")
            Me.txt_NoKtp.Focus()
            Return
        End If
        ' The order of these values must match what Ⴍ.InsertMember expects. Numeric fields go through
        ' Val and are left unquoted, so "12abc" is sent as 12 and empty text as 0.
        Dim values As String = "'" & SqlText(txt_NoKtp.Text.Trim()) & "'," &
        CStr(Val(Me.cmb_NoSimpel.SelectedValue)) & "," &
        "'" & SqlText(cmb_NoAkun.Text) & "'," &
        "'" & SqlText(txt_NoHp.Text) & "'," &
        "'" & SqlText(txt_NoAgen.Text) & "'," &
        "'" & SqlText(txt_NoKasir.Text) & "'," &
        "'" & SqlText(txt_Email.Text.Trim()) & "'," &
        "'" & SqlText(txt_PinEwallet.Text.Trim()) & "'," &
        "'" & SqlText(txt_NoPwd.Text.Trim()) & "'," &
        "'" & SqlText(txt_SisaMaxTrx.Text.Trim()) & "'," &
        "'" & SqlText(txt_NoVertual.Text) & "'," &
        "'" & SqlText(txt_NoPin.Text) & "'," &
        "'" & SqlText(txt_NoProduk.Text) & "'," &
        "'" & SqlText(txt_Saldo.Text) & "'," &
        "'" & SqlText(txt_TtlTrxDay.Text) & "'," &
        "'" & SqlText(txt_TtlTrxDayUn.Text) & "'," &
        "'" & SqlText(txt_CurrencyName.Text) & "'," &
        "'" & SqlText(txt_KursBeli.Text) & "'," &
        "'" & SqlText(txt_KursJual.Text) & "'," &
        "'" & SqlText(txt_Commision.Text) & "'," &
        "'" & SqlText(txt_ComisionUn.Text) & "'," &
        "'" & SqlText(txt_SldDeposit.Text) & "'," &
        "'" & SqlText(txt_NoRef.Text) & "'," &
        CStr(Val(txt_KasirId.Text)) & "," &
        CStr(Val(txt_MinTrxTanpaPin.Text)) & "," &
        CStr(Val(txt_MaxTrxTanpaPin.Text)) & "," &
        CStr(Val(txt_MinTrxNonTunai.Text)) & "," &
        CStr(Val(txt_BiPpn.Text)) & "," &
        "'" & voucherFlag & "'," &
        CStr(Val(txt_SaldoTtrRph.Text)) & "," &
        "'" & SqlText(txt_DetilCommission.Text) & "'," &
        CStr(Val(txt_RoomNo.Text))
        ' Any exception from the insert or from the steps after it is shown as a message box. The
        ' form keeps whatever state it had reached.
        Try
            Dim result = Ⴍ.InsertMember(values)
            ' Only a positive result runs the follow-up steps. Zero or less leaves the form filled
            ' and shows nothing.
            If result > 0 Then
                ' SaveInvoice and SavePhoto run before ResetFields, while the fields still hold
                ' the entered values.
                SaveInvoice()
                Helper.Connections.Pool.Clear()
                SavePhoto()
                ' These must be captured before ResetFields resets txt_NoKtp to its placeholder.
                Me.ႰႭႨ = txt_NoKtp.Text.Trim()
                Me.ႰႭႰ = CStr(Val(txt_RoomNo.Text))
                ResetFields()
                ' When the flag is set, the form closes and Es41 is skipped.
                If ႰႭႭ = True Then
                    Me.Close()
                    Return
                End If
                ' Otherwise the form stays open and passes the reload command on through Es41.
                Es41("RELOADINGDATACALL", ႰႭႣ.ӚΩࡧ͠.ࡈᰭ)
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
