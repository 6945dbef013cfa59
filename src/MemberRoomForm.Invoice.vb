' Saves the member record shown on the form, but only when Helper.ႷႰ is non-zero. SaveInvoice
' first settles a number, nume_fact, in one of two ways chosen by the caption of btn_SaveWithGuid.
' It then builds an Npgsql command through late-bound CallByName calls, attaching one named value
' per form field, and invokes a final method on the command. Any exception in the command stage is
' shown in a message box and followed by a call on Ⴍ; the exception is not rethrown, so the caller
' returns normally.
Partial Public Class MemberRoomForm
    Inherits Form

    Private Sub SaveInvoice()

        ' When Helper.ႷႰ is 0 the method returns at once, so no number is settled and no command
        ' is built.
        If Helper.ႷႰ = 0 Then Exit Sub

        Dim nume_fact As Integer = 0

        ' The caption comparison picks where nume_fact comes from. The first branch reads it from
        ' Ⴍ, and the second derives it from the room number text.
        If btn_SaveWithGuid.Text = Eb30.d3Y5(Nothing, 439003919, 3, 0) Then
            ' CInt runs outside the Try, so a value that cannot convert raises an exception that
            ' leaves this method uncaught.
            nume_fact = CInt(CallByName(Ⴍ, Eb30.d3Y5(Nothing, 438988577, 10, 6), CallType.Get, Eb30.d3Y5(Nothing, 439069439, 1, 4)))
        Else
            ' Calls a named method on Helper.Data with one string built from decoded pieces, Val
            ' of the room number and Val of Helper.ႷႰ. Val keeps only the leading numeric part, so
            ' "12A" contributes 12 and an empty box contributes 0.
            CallByName(Helper.Data, Eb30.d3Y5(Nothing, 439018958, 8, 6), CallType.Method, Eb30.d3Y5(Nothing, 439069406, 13, 4) & Val(txt_RoomNo.Text) & Eb30.d3Y5(Nothing, 439069245, 5, 1) & Val(Helper.ႷႰ) & Eb30.d3Y5(Nothing, 439079137, 9, 6))
            ' Val returns a Double and CInt rounds it with banker's rounding. For example, "105"
            ' gives 105, "" gives 0 and "10.5" gives 10.
            nume_fact = CInt(Val(txt_RoomNo.Text))
        End If

        ' Declaring cmd As Object makes every member access below late bound. Member names are
        ' resolved only at run time, and a name that does not resolve throws inside the Try.
        Dim cmd As Object
        Try
            cmd = New Npgsql.NpgsqlCommand()
            ' Each of these lines reads a property of cmd by name, then invokes a named method on
            ' that result with a name string and a value taken from one form control. This value
            ' is the trimmed text of txt_NoKtp, so surrounding spaces are dropped.
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082354, 12, 8), CallType.Get), Eb30.d3Y5(Nothing, 439082354, 15, 5), CallType.Method, Eb30.d3Y5(Nothing, 439082308, 10, 2), txt_NoKtp.Text.Trim)
            ' Val turns the combo's SelectedValue into a Double, so a non-numeric value becomes 0
            ' rather than raising an error.
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082365, 5, 7), CallType.Get), Eb30.d3Y5(Nothing, 439082367, 6, 8), CallType.Method, Eb30.d3Y5(Nothing, 439082322, 5, 7), Val(cmb_NoSimpel.SelectedValue))
            ' This value and those on the following lines up to txt_NoRef are passed as the raw,
            ' untrimmed control text.
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082361, 2, 3), CallType.Get), Eb30.d3Y5(Nothing, 439082357, 5, 2), CallType.Method, Eb30.d3Y5(Nothing, 439081646, 14, 1), cmb_NoAkun.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082366, 14, 4), CallType.Get), Eb30.d3Y5(Nothing, 439082357, 3, 2), CallType.Method, Eb30.d3Y5(Nothing, 439081634, 4, 6), txt_NoHp.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082365, 5, 7), CallType.Get), Eb30.d3Y5(Nothing, 439082357, 5, 2), CallType.Method, Eb30.d3Y5(Nothing, 439081659, 9, 2), txt_Email.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082365, 15, 7), CallType.Get), Eb30.d3Y5(Nothing, 439082367, 8, 8), CallType.Method, Eb30.d3Y5(Nothing, 439081663, 15, 1), txt_NoAgen.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082361, 4, 3), CallType.Get), Eb30.d3Y5(Nothing, 439082356, 5, 3), CallType.Method, Eb30.d3Y5(Nothing, 439081612, 6, 3), txt_NoKasir.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082364, 1, 6), CallType.Get), Eb30.d3Y5(Nothing, 439082357, 6, 2), CallType.Method, Eb30.d3Y5(Nothing, 439081604, 4, 0), txt_PinEwallet.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082367, 13, 5), CallType.Get), Eb30.d3Y5(Nothing, 439082358, 12, 1), CallType.Method, Eb30.d3Y5(Nothing, 439081625, 2, 0), txt_NoPwd.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082362, 12, 0), CallType.Get), Eb30.d3Y5(Nothing, 439082359, 5, 0), CallType.Method, Eb30.d3Y5(Nothing, 439081706, 14, 0), txt_SisaMaxTrx.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082361, 7, 3), CallType.Get), Eb30.d3Y5(Nothing, 439082359, 4, 0), CallType.Method, Eb30.d3Y5(Nothing, 439081700, 12, 4), txt_NoVertual.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082361, 14, 3), CallType.Get), Eb30.d3Y5(Nothing, 439082367, 3, 8), CallType.Method, Eb30.d3Y5(Nothing, 439081710, 14, 8), txt_MasterMemberId.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082366, 2, 4), CallType.Get), Eb30.d3Y5(Nothing, 439082355, 14, 4), CallType.Method, Eb30.d3Y5(Nothing, 439081714, 9, 4), txt_NoPin.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082354, 7, 8), CallType.Get), Eb30.d3Y5(Nothing, 439082357, 0, 2), CallType.Method, Eb30.d3Y5(Nothing, 439069978, 6, 6), txt_NoProduk.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082366, 1, 4), CallType.Get), Eb30.d3Y5(Nothing, 439082367, 11, 8), CallType.Method, Eb30.d3Y5(Nothing, 439069974, 6, 4), txt_Saldo.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082354, 15, 8), CallType.Get), Eb30.d3Y5(Nothing, 439082358, 8, 1), CallType.Method, Eb30.d3Y5(Nothing, 439070048, 14, 8), txt_TtlTrxDay.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082360, 7, 2), CallType.Get), Eb30.d3Y5(Nothing, 439082354, 8, 5), CallType.Method, Eb30.d3Y5(Nothing, 439070054, 3, 8), txt_TtlTrxDayUn.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082361, 6, 3), CallType.Get), Eb30.d3Y5(Nothing, 439082367, 3, 8), CallType.Method, Eb30.d3Y5(Nothing, 439070054, 14, 2), txt_CurrencyName.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082364, 1, 6), CallType.Get), Eb30.d3Y5(Nothing, 439082357, 7, 2), CallType.Method, Eb30.d3Y5(Nothing, 439070073, 10, 3), txt_KursBeli.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082367, 5, 5), CallType.Get), Eb30.d3Y5(Nothing, 439082353, 9, 6), CallType.Method, Eb30.d3Y5(Nothing, 439070071, 7, 7), txt_KursJual.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082365, 11, 7), CallType.Get), Eb30.d3Y5(Nothing, 439082356, 8, 3), CallType.Method, Eb30.d3Y5(Nothing, 439070069, 15, 3), txt_Commision.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082364, 0, 6), CallType.Get), Eb30.d3Y5(Nothing, 439082358, 9, 1), CallType.Method, Eb30.d3Y5(Nothing, 439070025, 15, 5), txt_ComisionUn.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082362, 7, 0), CallType.Get), Eb30.d3Y5(Nothing, 439082355, 0, 4), CallType.Method, Eb30.d3Y5(Nothing, 439070023, 5, 5), txt_SldDeposit.Text)
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082366, 4, 4), CallType.Get), Eb30.d3Y5(Nothing, 439082352, 0, 7), CallType.Method, Eb30.d3Y5(Nothing, 439070040, 6, 0), txt_NoRef.Text)
            ' Passes the Integer constant 1 rather than a form value.
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082362, 7, 0), CallType.Get), Eb30.d3Y5(Nothing, 439082354, 8, 5), CallType.Method, Eb30.d3Y5(Nothing, 439070041, 10, 7), 1)
            ' This line and the three after it convert the text with Val, which stops at the first
            ' character it cannot read. For example, "1,500" yields 1 and "abc" yields 0.
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082363, 11, 1), CallType.Get), Eb30.d3Y5(Nothing, 439082354, 1, 5), CallType.Method, Eb30.d3Y5(Nothing, 439070033, 4, 5), Val(txt_KasirId.Text))
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082365, 13, 7), CallType.Get), Eb30.d3Y5(Nothing, 439082359, 15, 0), CallType.Method, Eb30.d3Y5(Nothing, 439069358, 3, 4), Val(txt_MinTrxTanpaPin.Text))
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082364, 2, 6), CallType.Get), Eb30.d3Y5(Nothing, 439082355, 5, 4), CallType.Method, Eb30.d3Y5(Nothing, 439069347, 14, 3), Val(txt_MaxTrxTanpaPin.Text))
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082363, 10, 1), CallType.Get), Eb30.d3Y5(Nothing, 439082353, 6, 6), CallType.Method, Eb30.d3Y5(Nothing, 439069350, 8, 0), Val(txt_MinTrxNonTunai.Text))
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082367, 13, 5), CallType.Get), Eb30.d3Y5(Nothing, 439082354, 14, 5), CallType.Method, Eb30.d3Y5(Nothing, 439069375, 14, 3), Val(txt_BiPpn.Text))
            ' Val(1) passes 1 as a Double.
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082361, 3, 3), CallType.Get), Eb30.d3Y5(Nothing, 439082358, 7, 1), CallType.Method, Eb30.d3Y5(Nothing, 439069361, 13, 3), Val(1))
            ' Helper.ReadOnly ႷႰ and nume_fact are both passed through Val and so arrive as
            ' Doubles. Given the check at the top, the Helper.ႷႰ value here is never 0.
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082360, 14, 2), CallType.Get), Eb30.d3Y5(Nothing, 439082352, 3, 7), CallType.Method, Eb30.d3Y5(Nothing, 439069321, 12, 1), Val(Helper.ႷႰ))
            CallByName(CallByName(cmd, Eb30.d3Y5(Nothing, 439082360, 9, 2), CallType.Get), Eb30.d3Y5(Nothing, 439082352, 10, 7), CallType.Method, Eb30.d3Y5(Nothing, 439069324, 14, 2), Val(nume_fact))
            ' Invokes a named method on cmd with no arguments. It runs only after every value
            ' above has been attached, and a failure here is handled by the Catch.
            CallByName(cmd, Eb30.d3Y5(Nothing, 439081675, 12, 7), CallType.Method)
        Catch ex As Exception
            ' Shows only the exception message; the stack trace is not displayed.
            MsgBox(ex.Message)
            ' Calls a named method on Ⴍ with no arguments, and only after an exception has been
            ' caught.
            CallByName(Ⴍ, Eb30.d3Y5(Nothing, 439082927, 10, 0), CallType.Method)
        End Try

    End Sub


End Class
