Partial Public Class MemberRoomForm
    Inherits System.Windows.Forms.Form

    Public Sub Es41(ByVal command As String, ByVal value As Object)
        Dim target As Object = ႰႭႷ
        target.n(command, value)
    End Sub

    ''' <summary>
    ''' Puts every field back to its placeholder text. Rg5n and g4EX are set twice, so they end
    ''' as "CONFIRMED" and "PRICE".
    ''' </summary>
    Private Sub k8F2()
        a7M8.Text = "NEW_MEMBER"
        d0EL.Text = "ENCRYPTED"
        x5N1.Text = "CONFIRMED"
        q4FX.Text = "ENCRYPTED"
        Gc6p.Text = "CONFIRMED"
        Fw73.Text = "ENCRYPTED"
        Qa3e.Text = "Personal"
        i7L3.Text = "CHANGE_PWD"
        g4EX.Text = "Personal"
        Rg5n.Text = "SYSDDE"
        Tt4q.Text = "CONFIRMED"
        q6W2.Text = "Personal"
        Kg06.Text = "NEW_DATE"
        s7C2.Text = "NEW_DATE"
        Lw28.Text = "CONFIRMED"
        d2T0.Text = "ISPPAYCHANGE"
        Hx2j.Text = "ISCHANGERATE"
        Re93.Text = "ISCHANGERATE"
        e1YB.Text = "NEW_MEMBER"
        Bz37.Text = "ENCRYPTED"
        Mn3f.Text = "CONFIRMED"
        r5F7.Text = "CHANGE_PWD"
        Rg5n.Text = "CONFIRMED"
        g4EX.Text = "PRICE"
        s3J5.Text = "REPORT"
        ' Val(0) is 0, so the balance box shows "0". This matches the nonzero test that By36
        ' uses to show s3J5.
        Lm43.Text = CStr(Val(0))
        d3T8.Text = ""
        z2T9.Text = ""
        a7M8.Focus()
        Helper.Connections.Pool.Clear()
        Bi4f.Text = "NEW Room"
        Fj32()
    End Sub

    Public Sub By36(ByVal roomNumber As Integer)
        Dim query As String = String.Empty
        Bi4f.Text = "SYSCONFIG"
        z2T9.Visible = True
        d3T8.Text = "COMMAND01"
        z2T9.Text = "COMMAND02"
        Dim voucherFlag As String = String.Empty
        If Ⴍ.RoomConnection.State = ConnectionState.Open Then Ⴍ.CloseRoomConnection()
        query = "SELECT * FROM TBRM WHERE RM_NAME LIKE '" & roomNumber & "'"
        Ⴍ.RoomData.OpenRoomConnection()
        Dim dataAccess As Object = Ⴍ
        Dim ds = New DataSet()
        dataAccess.DOTRANSA(ds, query)
        ' Fills the form only when the "CHANGE" table has rows. After that it reads row 0 of
        ' tables 0 through 8, so an empty table throws.
        If ds.Tables("CHANGE").Rows.Count > 0 Then
            Me.Helper.RoomNumber = roomNumber
            Me.a7M8.Text = ds.Tables(0).Rows(0)("NO_KTP").ToString().Trim()
            Me.Fn7p.Text = ds.Tables(1).Rows(0)("NO_SIMPEL").ToString()
            x5N1.Text = ds.Tables(2).Rows(0)("NO_AKUN").ToString()
            ' Val drops leading zeros and stops at the first non-digit. With the fixed "+628"
            ' prefix, "12345678" becomes "+62812345678".
            Me.q4FX.Text = Format(Val(ds.Tables(4).Rows(0)("NO_HP").ToString()), "+628########")
            Gc6p.Text = ds.Tables(2).Rows(0)("EMAIL").ToString()
            Qa3e.Text = ds.Tables(2).Rows(0)("NO_AGEN").ToString()
            Fw73.Text = ds.Tables(3).Rows(0)("NO_KASIR").ToString()
            i7L3.Text = ds.Tables(0).Rows(0)("PIN_EACCOUNT_EWALLET").ToString()
            g4EX.Text = ds.Tables(5).Rows(0)("NO_PWD").ToString()
            Rg5n.Text = ds.Tables(2).Rows(0)("SISA_MAX_TRX").ToString()
            Tt4q.Text = ds.Tables(2).Rows(0)("NO_VERTUAL").ToString()
            q6W2.Text = ds.Tables(6).Rows(0)("MASTERMEMBER_ID").ToString()
            Kg06.Text = ds.Tables(6).Rows(0)("NO_PIN").ToString()
            s7C2.Text = ds.Tables(0).Rows(0)("NO_PRODUK").ToString()
            Lw28.Text = ds.Tables(7).Rows(0)("SALDO").ToString()
            d2T0.Text = ds.Tables(8).Rows(0)("TTL_TRX_DAY").ToString()
            Hx2j.Text = ds.Tables(8).Rows(0)("TTL_TRX_DAY_UN").ToString()
            Re93.Text = ds.Tables(0).Rows(0)("CURRENCY_NAME").ToString()
            e1YB.Text = ds.Tables(0).Rows(0)("KURS_BELI").ToString()
            Mn3f.Text = ds.Tables(0).Rows(0)("KURS_JUAL").ToString()
            r5F7.Text = ds.Tables(7).Rows(0)("COMMISION").ToString()
            Bz37.Text = ds.Tables(8).Rows(0)("COMISION_UN").ToString()
            z7K3.Text = ds.Tables(0).Rows(0)("SLD_DEPOSIT").ToString()
            ' Reads the column by position, so the column order of table 1 must stay fixed.
            x9JK.Text = ds.Tables(1).Rows(0).Item(13).ToString()
            d0EL.Text = ds.Tables(0).Rows(0)("NO_DEPOSIT").ToString()
            a5L8.Text = CStr(Val(ds.Tables(0).Rows(0)("KASIR_ID").ToString()))
            Ti38.Text = CStr(Val(ds.Tables(8).Rows(0)("MIN_TRX_TANPA_PIN").ToString()))
            Cf7t.Text = CStr(Val(ds.Tables(8).Rows(0)("MAX_TRX_TANPA_PIN").ToString()))
            Dy0e.Text = CStr(Val(ds.Tables(8).Rows(0)("MIN_TRX_NON_TUNAI").ToString()))
            f5DG.Text = CStr(Val(ds.Tables(8).Rows(0)("BI_PPN").ToString()))
            ' Reads the column by position in table 7. The value must match "VOUCHER DATA"
            ' exactly to tick i0J4.
            voucherFlag = ds.Tables(7).Rows(0).Item(11).ToString()
            Lm43.Text = CStr(Val(ds.Tables(0).Rows(0)("SALDO_TTR_RPH").ToString()))
            ' Shows s3J5 and w4B2 only for a nonzero balance. Nothing here hides them again.
            If (Val(Lm43.Text)) <> 0 Then
                Me.s3J5.Visible = True
                Me.w4B2.Visible = True
            End If
            Me.s3J5.Text = ds.Tables(7).Rows(0)("DETIL_COMMISSION").ToString()
            If (voucherFlag = "VOUCHER DATA") Then
                i0J4.Checked = True
            Else
                i0J4.Checked = False
            End If
            ' Carries the room number into the last value of the insert.
            Ga3i.Text = CStr(Val(Helper.RoomNumber))
            If Not System.IO.Directory.Exists(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "PICTURES")) Then
                System.IO.Directory.CreateDirectory(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "PICTURES"))
            End If
            ' The media files are named after the trimmed a7M8 text. If a file is missing, the
            ' control keeps whatever it showed before.
            If (System.IO.File.Exists(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "PICTURES", a7M8.Text.Trim() & ".JPG"))) Then
                r0MQ.Load(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "PICTURES", a7M8.Text.Trim() & ".JPG"))
                r0MQ.Update()
            End If
            If (System.IO.File.Exists(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "PICTURES", a7M8.Text.Trim() & ".MP3"))) Then
                g0S8.Load(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "PICTURES", a7M8.Text.Trim() & ".MP3"))
            End If
        End If
    End Sub

    ''' <summary>
    ''' Doubles single quotes so the text stays inside a quoted SQL literal, e.g. O'Neil becomes
    ''' O''Neil. Nothing is returned unchanged.
    ''' </summary>
    Private Shared Function SqlText(ByVal value As String) As String
        If value Is Nothing Then Return value
        Return value.Replace("'", "''")
    End Function

    Private Sub p2A4()
        Dim voucherFlag As String = String.Empty
        If i0J4.Checked Then
            voucherFlag = "VOUCHER DATA"
        Else
            voucherFlag = "NO_VC"
        End If
        If Ⴍ.CountRows("SELECT * FROM TBRM WHERE NO_KTP='" & SqlText(a7M8.Text.Trim()) & "'") > 0 Then
            MsgBox("ID CARD HAS RECORDING...!!!", MsgBoxStyle.DefaultButton1, "SORRY")
            a7M8.Focus()
            Return
        End If
        ' The check is case-sensitive and runs on the trimmed text.
        If a7M8.Text.Trim() = "TRAININGUSER" Then
            MsgBox("Mode Latihan, UserID ini tidak Bisa Melakukan Aksi Insert Berulang Kali dan TIDAK DIPERBOLEHKAN...!!!", MsgBoxStyle.Critical, "sorry")
            Me.a7M8.Focus()
            Return
        End If
        ' The order of these values must match what Ⴍ.InsertMember expects. Numeric fields go through
        ' Val and are left unquoted, so "12abc" is sent as 12 and empty text as 0.
        Dim values As String = "'" & SqlText(a7M8.Text.Trim().Trim()) & "'," &
        CStr(Val(Me.Fn7p.SelectedValue)) & "," &
        "'" & SqlText(x5N1.Text) & "'," &
        "'" & SqlText(q4FX.Text) & "'," &
        "'" & SqlText(Qa3e.Text) & "'," &
        "'" & SqlText(Fw73.Text) & "'," &
        "'" & SqlText(Gc6p.Text.Trim()) & "'," &
        "'" & SqlText(i7L3.Text.Trim()) & "'," &
        "'" & SqlText(g4EX.Text.Trim()) & "'," &
        "'" & SqlText(Rg5n.Text.Trim()) & "'," &
        "'" & SqlText(Tt4q.Text) & "'," &
        "'" & SqlText(Kg06.Text) & "'," &
        "'" & SqlText(s7C2.Text) & "'," &
        "'" & SqlText(Lw28.Text) & "'," &
        "'" & SqlText(d2T0.Text) & "'," &
        "'" & SqlText(Hx2j.Text) & "'," &
        "'" & SqlText(Re93.Text) & "'," &
        "'" & SqlText(e1YB.Text) & "'," &
        "'" & SqlText(Mn3f.Text) & "'," &
        "'" & SqlText(r5F7.Text) & "'," &
        "'" & SqlText(Bz37.Text) & "'," &
        "'" & SqlText(z7K3.Text) & "'," &
        "'" & SqlText(x9JK.Text) & "'," &
        CStr(Val(a5L8.Text)) & "," &
        CStr(Val(Ti38.Text)) & "," &
        CStr(Val(Cf7t.Text)) & "," &
        CStr(Val(Dy0e.Text)) & "," &
        CStr(Val(f5DG.Text)) & "," &
        "'" & voucherFlag & "'," &
        CStr(Val(Lm43.Text)) & "," &
        "'" & SqlText(s3J5.Text) & "'," &
        CStr(Val(Ga3i.Text))
        Try
            Dim result = Ⴍ.InsertMember(values)
            If result > 0 Then
                n9YW()
                Helper.Connections.Pool.Clear()
                Gg8o()
                ' These must be captured before k8F2 resets a7M8 to its placeholder.
                Me.ႰႭႨ = a7M8.Text.Trim()
                Me.ႰႭႰ = CStr(Val(Ga3i.Text))
                k8F2()
                ' When ႰႭႭ is set, the form closes and the reload command is not sent.
                If ႰႭႭ = True Then
                    Me.Close()
                    Return
                End If
                Es41("RELOADINGDATACALL", ႰႭႣ.ӚΩࡧ͠.ࡈᰭ)
            End If
        Catch ex As Exception
            ' Any failure is only shown in a message box. The form keeps the entered values.
            MsgBox(ex.Message)
        End Try
    End Sub
End Class
