' Saves a new member record from the form's inputs after three guard checks: a lookup on the
' trimmed ID text that must not return 1, and two comparisons on the ID and the combo box text,
' each of which shows a message and stops early. The values are then passed one by one to an
' Npgsql command through late-bound calls, together with a value chosen by the voucher checkbox
' and a fresh GUID. A positive result from the command triggers the photo and invoice saves,
' captures two form values into fields and resets the inputs. The last method call on Ⴍ is made on
' the normal path, and a different one is made after any exception.
Partial Public Class MemberRoomForm
    Inherits Form

    Private Sub SaveMemberWithGuid()
        ' This lookup sits outside the Try, so an exception here reaches the caller instead of the
        ' message box below. Apostrophes in the ID are doubled before the text is joined in. Only
        ' a result equal to 1 stops the save, so 0 or any other value lets it continue.
        If CallByName(Ⴍ, Eb30.d3Y5(Nothing, 439018958, 6, 6), CallType.Get, Eb30.d3Y5(Nothing, 439070620, 1, 0) & txt_NoKtp.Text.Trim.Replace("'", "''") & Eb30.d3Y5(Nothing, 439070427, 10, 6)) = 1 Then
            MsgBox(Eb30.d3Y5(Nothing, 439070420, 6, 6), , Eb30.d3Y5(Nothing, 439070270, 13, 0))
            txt_NoKtp.Focus() : Exit Sub
        End If

        ' The GUID is created before validation but is used only in the final value passed to the
        ' command, so an early exit just discards it.
        Dim newGuid = Guid.NewGuid
        ' accessLevel is declared as IComparable(Of String) but only ever holds strings. The empty
        ' initial value is always replaced by one of the two branches below.
        Dim accessLevel As IComparable(Of String)

        accessLevel = String.Empty

        ' Selecting on a Boolean gives one string for checked and another for unchecked. The
        ' chosen value is passed to the command further down.
        Select Case chk_Voucher.Checked
            Case True : accessLevel = Eb30.d3Y5(Nothing, 439076944, 7, 2)
            Case Else : accessLevel = Eb30.d3Y5(Nothing, 438979869, 6, 7)
        End Select

        ' These two checks run after the lookup above, so that lookup runs even when the inputs
        ' fail here. Each check moves focus, shows a critical message and returns before any
        ' command is created.
        If txt_NoKtp.Text.Trim = Eb30.d3Y5(Nothing, 439019157, 13, 4) Then txt_NoKtp.Focus() : MsgBox(Eb30.d3Y5(Nothing, 439070685, 15, 1), MsgBoxStyle.Critical, Eb30.d3Y5(Nothing, 439070468, 2, 6)) : Exit Sub
        If cmb_NoSimpel.Text = Eb30.d3Y5(Nothing, 439019153, 7, 0) Then cmb_NoSimpel.Focus() : MsgBox(Eb30.d3Y5(Nothing, 439070482, 3, 8), MsgBoxStyle.Critical, Eb30.d3Y5(Nothing, 439070464, 14, 2)) : Exit Sub

        ' Because command is typed as Object, every member access below is late-bound through
        ' CallByName and is resolved by name at run time.
        Dim command As Object

        Try

            command = New Npgsql.NpgsqlCommand()

            ' Each of these statements reads a property of command by name and calls a method on
            ' the returned object. It passes a name built at run time and one form value. Values
            ' are passed as given, and only some are trimmed first.
            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082364, 11, 6), CallType.Get), Eb30.d3Y5(Nothing, 439082355, 13, 4), CallType.Method, Eb30.d3Y5(Nothing, 439082309, 11, 3), txt_NoKtp.Text.Trim)

            ' Val turns text into a Double by reading leading digits. For example, "12abc" gives
            ' 12, and empty text gives 0, so bad numeric input is stored as a number rather than
            ' rejected.
            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082366, 3, 4), CallType.Get), Eb30.d3Y5(Nothing, 439082358, 2, 1), CallType.Method, Eb30.d3Y5(Nothing, 439082325, 13, 0), Val(cmb_NoSimpel.SelectedValue))

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082365, 12, 7), CallType.Get), Eb30.d3Y5(Nothing, 439082356, 4, 3), CallType.Method, Eb30.d3Y5(Nothing, 439081647, 15, 0), cmb_NoAkun.Text)
            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082365, 9, 7), CallType.Get), Eb30.d3Y5(Nothing, 439082355, 10, 4), CallType.Method, Eb30.d3Y5(Nothing, 439081634, 15, 6), txt_NoHp.Text)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082360, 3, 2), CallType.Get), Eb30.d3Y5(Nothing, 439082357, 4, 2), CallType.Method, Eb30.d3Y5(Nothing, 439081661, 14, 4), txt_Email.Text.Trim)
            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082364, 12, 6), CallType.Get), Eb30.d3Y5(Nothing, 439082359, 14, 0), CallType.Method, Eb30.d3Y5(Nothing, 439081656, 4, 6), txt_NoAgen.Text.Trim)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082361, 7, 3), CallType.Get), Eb30.d3Y5(Nothing, 439082359, 1, 0), CallType.Method, Eb30.d3Y5(Nothing, 439081607, 5, 8), txt_NoKasir.Text)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082367, 0, 5), CallType.Get), Eb30.d3Y5(Nothing, 439082367, 13, 8), CallType.Method, Eb30.d3Y5(Nothing, 439081607, 4, 3), txt_PinEwallet.Text.Trim)
            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082362, 10, 0), CallType.Get), Eb30.d3Y5(Nothing, 439082358, 5, 1), CallType.Method, Eb30.d3Y5(Nothing, 439081625, 0, 0), txt_NoPwd.Text.Trim)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082360, 1, 2), CallType.Get), Eb30.d3Y5(Nothing, 439082359, 7, 0), CallType.Method, Eb30.d3Y5(Nothing, 439081711, 2, 5), txt_SisaMaxTrx.Text.Trim)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082366, 2, 4), CallType.Get), Eb30.d3Y5(Nothing, 439082353, 5, 6), CallType.Method, Eb30.d3Y5(Nothing, 439081699, 3, 3), txt_NoVertual.Text)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082365, 14, 7), CallType.Get), Eb30.d3Y5(Nothing, 439082359, 2, 0), CallType.Method, Eb30.d3Y5(Nothing, 439081710, 10, 8), txt_MasterMemberId.Text)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082354, 11, 8), CallType.Get), Eb30.d3Y5(Nothing, 439082354, 2, 5), CallType.Method, Eb30.d3Y5(Nothing, 439081718, 9, 0), txt_NoPin.Text)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082362, 6, 0), CallType.Get), Eb30.d3Y5(Nothing, 439082367, 14, 8), CallType.Method, Eb30.d3Y5(Nothing, 439069982, 13, 2), txt_NoProduk.Text)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082365, 6, 7), CallType.Get), Eb30.d3Y5(Nothing, 439082353, 15, 6), CallType.Method, Eb30.d3Y5(Nothing, 439069975, 9, 5), txt_Saldo.Text)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082360, 14, 2), CallType.Get), Eb30.d3Y5(Nothing, 439082352, 14, 7), CallType.Method, Eb30.d3Y5(Nothing, 439070061, 13, 5), txt_TtlTrxDay.Text)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082367, 5, 5), CallType.Get), Eb30.d3Y5(Nothing, 439082354, 10, 5), CallType.Method, Eb30.d3Y5(Nothing, 439070062, 6, 0), txt_TtlTrxDayUn.Text)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082363, 14, 1), CallType.Get), Eb30.d3Y5(Nothing, 439082353, 7, 6), CallType.Method, Eb30.d3Y5(Nothing, 439070048, 5, 4), txt_CurrencyName.Text)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082361, 2, 3), CallType.Get), Eb30.d3Y5(Nothing, 439082359, 6, 0), CallType.Method, Eb30.d3Y5(Nothing, 439070073, 3, 3), txt_KursBeli.Text)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082360, 9, 2), CallType.Get), Eb30.d3Y5(Nothing, 439082352, 14, 7), CallType.Method, Eb30.d3Y5(Nothing, 439070068, 0, 4), txt_KursJual.Text)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082366, 14, 4), CallType.Get), Eb30.d3Y5(Nothing, 439082356, 7, 3), CallType.Method, Eb30.d3Y5(Nothing, 439070065, 0, 7), txt_Commision.Text)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082364, 0, 6), CallType.Get), Eb30.d3Y5(Nothing, 439082359, 12, 0), CallType.Method, Eb30.d3Y5(Nothing, 439070025, 11, 5), txt_ComisionUn.Text)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082354, 6, 8), CallType.Get), Eb30.d3Y5(Nothing, 439082356, 7, 3), CallType.Method, Eb30.d3Y5(Nothing, 439070020, 5, 6), txt_SldDeposit.Text)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082363, 4, 1), CallType.Get), Eb30.d3Y5(Nothing, 439082367, 5, 8), CallType.Method, Eb30.d3Y5(Nothing, 439070045, 7, 5), txt_NoRef.Text)

            ' This value is always the constant 1 and does not come from the form.
            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082366, 13, 4), CallType.Get), Eb30.d3Y5(Nothing, 439082355, 10, 4), CallType.Method, Eb30.d3Y5(Nothing, 439070043, 0, 5), 1)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082354, 11, 8), CallType.Get), Eb30.d3Y5(Nothing, 439082352, 10, 7), CallType.Method, Eb30.d3Y5(Nothing, 439070037, 1, 1), Val(txt_KasirId.Text))

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082362, 11, 0), CallType.Get), Eb30.d3Y5(Nothing, 439082359, 11, 0), CallType.Method, Eb30.d3Y5(Nothing, 439069356, 6, 6), Val(txt_MinTrxTanpaPin.Text))

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082360, 9, 2), CallType.Get), Eb30.d3Y5(Nothing, 439082355, 6, 4), CallType.Method, Eb30.d3Y5(Nothing, 439069348, 15, 4), Val(txt_MaxTrxTanpaPin.Text))

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082365, 13, 7), CallType.Get), Eb30.d3Y5(Nothing, 439082352, 7, 7), CallType.Method, Eb30.d3Y5(Nothing, 439069344, 3, 6), Val(txt_MinTrxNonTunai.Text))

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082362, 2, 0), CallType.Get), Eb30.d3Y5(Nothing, 439082357, 14, 2), CallType.Method, Eb30.d3Y5(Nothing, 439069364, 0, 8), Val(txt_BiPpn.Text))

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082366, 1, 4), CallType.Get), Eb30.d3Y5(Nothing, 439082356, 0, 3), CallType.Method, Eb30.d3Y5(Nothing, 439069365, 13, 7), accessLevel)

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082354, 5, 8), CallType.Get), Eb30.d3Y5(Nothing, 439082357, 4, 2), CallType.Method, Eb30.d3Y5(Nothing, 439069323, 15, 3), Val(txt_SaldoTtrRph.Text))

            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082360, 6, 2), CallType.Get), Eb30.d3Y5(Nothing, 439082354, 8, 5), CallType.Method, Eb30.d3Y5(Nothing, 439069326, 0, 0), txt_DetilCommission.Text)

            ' Guid.ToString produces the 36-character hyphenated form, for example 32 hex digits
            ' in 8-4-4-4-12 groups.
            CallByName(CallByName(command, Eb30.d3Y5(Nothing, 439082354, 2, 8), CallType.Get), Eb30.d3Y5(Nothing, 439082356, 8, 3), CallType.Method, Eb30.d3Y5(Nothing, 439069315, 12, 7), newGuid.ToString)

            ' The follow-up steps run only when the property read here is greater than 0. With
            ' zero or a negative value they are skipped, but the call after this If still runs.
            If CallByName(command, Eb30.d3Y5(Nothing, 439081677, 7, 1), CallType.Get) > 0 Then
                ' SavePhoto and SaveInvoice run before ResetFields, and the ID and room number are
                ' captured into fields before it too. An empty room number gives 0 through Val. An
                ' exception from either save jumps to the Catch, so the captures and reset are
                ' skipped.
                SavePhoto()
                SaveInvoice()
                ႰႭႨ = txt_NoKtp.Text.Trim
                ႰႭႰ = Val(txt_RoomNo.Text)
                ResetFields()


                ' When ႰႭႭ is true, the form closes and the method returns at once. This skips
                ' both the call to Es41 and the method call on Ⴍ that follows the If block.
                If ႰႭႭ Then Me.Close() : Exit Sub
                ' Es41 receives a string built at run time and a value read through two nested
                ' late-bound property gets on ႰႭႣ.
                Es41(Eb30.d3Y5(Nothing, 439069330, 8, 8), CallByName(CallByName(ႰႭႣ, Eb30.d3Y5(Nothing, 439069423, 15, 5), CallType.Get), Eb30.d3Y5(Nothing, 439069411, 3, 7), CallType.Get))
            End If

            ' This method call on Ⴍ runs after every normal pass through the Try, whether or not
            ' the count check succeeded, except when the early Close path was taken.
            CallByName(Ⴍ, Eb30.d3Y5(Nothing, 439082921, 0, 6), CallType.Method)

        Catch ex As Exception
            ' Any exception raised inside the Try, including from the late-bound calls, SavePhoto
            ' or SaveInvoice, is shown as a plain message box. A different method on Ⴍ is then
            ' called.
            MsgBox(ex.Message)
            CallByName(Ⴍ, Eb30.d3Y5(Nothing, 439082925, 10, 2), CallType.Method)
        End Try

    End Sub

End Class
