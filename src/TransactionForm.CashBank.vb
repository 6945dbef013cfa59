Partial Public Class TransactionForm
    Inherits Form

    Private ႳႭ As Integer

    Private Sub TampilTotalKredit()
        'jurnal umum kredit
        Dim jurnalUmumKredit As String
        jurnalUmumKredit = String.Empty
        jurnalUmumKredit = "insert into tbljurnalumum(bulan,year,tgl,kode_jurnal,kode_akun,kode_customer,keterangan,kurs,debet,kredit,no_ref) values (" & "'" & CDate(q2Z0.Text).ToString("yyyy-MM-dd") & "'" & "," & "'" & CDate(q2Z0.Text).ToString("yyyy") & "'" & "," & "'" & CDate(q2Z0.Text).ToString("yyyy-MM-dd") & "'" & "," & "'" & CDate(q2Z0.Text).ToString("yyMM") & "','" & Val(Ep1c.Text) & "')"
        Dim status As String = CStr(Ⴍ.dabekJurnal(jurnalUmumKredit))
        If Val(status) >= 0 Then
            c2F4.Visible = True
            c2F4.Text = "Total Kredit : " & Format(Math.Abs(Val(status)), "###,###,###,###.00") & " OUT"
        Else
            c2F4.Visible = True
            c2F4.Text = "Total Kredit : " & Format(Math.Abs(Val(status)), "###,###,###,###.00") & " IN"
        End If
    End Sub

    Private Sub TampilTotalDebet()
        'jurnal umum debet
        Dim jurnalUmumKredit As String
        jurnalUmumKredit = String.Empty
        jurnalUmumKredit = "insert into tbljurnalumum(bulan,year,tgl,kode_jurnal,kode_akun,kode_customer,keterangan,kurs,debet,kredit,no_ref) values (" & "'" & CDate(q2Z0.Text).ToString("yyyy-MM-dd") & "'" & "," & "'" & CDate(q2Z0.Text).ToString("yyyy") & "'" & "," & "'" & CDate(q2Z0.Text).ToString("yyyy-MM-dd") & "'" & "," & "'" & CDate(q2Z0.Text).ToString("yyMM") & "','" & Val(p6TH.Text) & "')"
        Dim status As String = CStr(Ⴍ.dabekJurnal(jurnalUmumKredit))
        If Val(status) >= 0 Then
            Hb52.Visible = True
            Hb52.Text = "Total Debet : " & Format(Math.Abs(Val(status)), "###,###,###,###.00") & " OUT"
        Else
            Hb52.Visible = True
            Hb52.Text = "Total Debet : " & Format(Math.Abs(Val(status)), "###,###,###,###.00") & " IN"
        End If
    End Sub

    Private Sub q2Z0_Enter(sender As Object, e As EventArgs)
        q2Z0.SelectAll()
    End Sub

    Private Sub FormKeyUp(sender As Object, e As KeyEventArgs)
        If Ey1w.Focused Then
            If e.KeyCode = 40 Then
                Qa2o.Focus()
            End If
            If e.KeyCode = 114 Then
                Ⴄ.LoadAkun = New Object
                Ⴄ.ClearInput()
                Ⴍ.LoadComboBox(Ⴄ.InputcomboboxAkun, "Akun", "kode_akun", "nama_akun", "0")
                If Ⴄ IsNot Nothing Then
                    Ⴄ.ShowDialog()
                End If
            End If
            If e.KeyCode = 112 Then
                If Qa2o.SelectedRows.Count = 0 Then
                    Exit Sub
                End If
                Dim getidAkun As Integer = CInt(Qa2o.SelectedRows(0).Cells(0).Value)
                Ⴄ.LoadAkun = New Object
                Ⴄ.ClearInput()
                Ⴄ.ModifyDataAkunt(getidAkun)
                If Ⴄ IsNot Nothing Then
                    Ⴄ.ShowDialog()
                End If
            End If
        End If
        If Yj42.Focused Then
            If e.KeyCode = 40 Then
                d5Q1.Focus()
            End If
            If e.KeyCode = 114 Then
                Ⴄ.LoadAkun = New Object
                Ⴄ.ClearInput()
                Ⴍ.LoadComboBox(Ⴄ.InputcomboboxAkun, "Akun", "kode_akun", "nama_akun", "0")
                If Ⴄ IsNot Nothing Then
                    Ⴄ.ShowDialog()
                End If
            End If
            If e.KeyCode = 112 Then
                If d5Q1.SelectedRows.Count = 0 Then
                    Exit Sub
                End If
                Dim getidAkun As Integer = CInt(d5Q1.SelectedRows(0).Cells(0).Value)
                Ⴄ.LoadAkun = New Object
                Ⴄ.ClearInput()
                Ⴄ.ModifyDataAkunt(getidAkun)
                If Ⴄ IsNot Nothing Then
                    Ⴄ.ShowDialog()
                End If
            End If
        End If

        If e.KeyCode = 13 Then
            SendKeys.Send("{tab}")
        End If

        Select Case e.KeyCode
            Case Keys.End
                e.Handled = True
                Wf65.Focus()
        End Select
    End Sub

    Private Sub ResetInput()
        e2P7.Visible = False
        Wf65.BackColor = Color.DarkSlateGray
        q2Z0.Focus()
        Kf5y7BL.Text = "-"
        w2P0Wmo.Text = "0"
        x6YA.Text = "0"
        n1K2MgH.Text = "0"
        n6DH.Text = "0"
        Wf65.Text = "SIMPAN"
        b8S7()
        Hb29.ClearSelection()
        q2Z0.Focus()
    End Sub

    Private Sub HitungSaldo()
        If String.IsNullOrEmpty(w2P0Wmo.Text) OrElse String.IsNullOrEmpty(x6YA.Text) Then
            Exit Sub
        End If
        n6DH.Text = Format(Val(w2P0Wmo.Text) - Val(x6YA.Text), "0.00")
    End Sub

    Private Sub AngkaKeyPress(sender As Object, e As KeyPressEventArgs)
        e.Handled = Not (Char.IsDigit(e.KeyChar) Or Asc(e.KeyChar) = 8 Or e.KeyChar = "-" And sender.Text.IndexOf("-") = -1)
    End Sub

    Private Sub x6YA_Enter(sender As Object, e As EventArgs)
        If x6YA.Text = "0" Then
            x6YA.Text = ""
        End If
    End Sub

    Private Sub x6YA_Leave(sender As Object, e As EventArgs)
        If x6YA.Text = "" Then
            x6YA.Text = "0"
        End If
    End Sub

    Private Sub SaldoInput_Changed(sender As Object, e As EventArgs)
        HitungSaldo()
    End Sub

    Private Sub k2M3_KeyUp(sender As Object, e As KeyEventArgs)
        If e.KeyCode = 13 Then
            Yj42.Focus()
        End If
    End Sub

    Private Sub NoAction(sender As Object, e As EventArgs)
    End Sub

    Private Sub Jr7o2H0_SelectionChangeCommitted(sender As Object, e As EventArgs)
        If Jr7o2H0.SelectedIndex = 0 Then
            n1K2MgH.Visible = False
            m0SR.Visible = False
            j9CHp1q.Visible = False
            Me0j2D9.Visible = False
        ElseIf Jr7o2H0.SelectedIndex = 3 Then
            n1K2MgH.Visible = False
            m0SR.Visible = False
            j9CHp1q.Visible = False
            Me0j2D9.Visible = False
        ElseIf Jr7o2H0.SelectedIndex = 5 Then
            n1K2MgH.Visible = True
            m0SR.Visible = True
            j9CHp1q.Visible = True
            Me0j2D9.Visible = True
        Else
            n1K2MgH.Visible = True
            m0SR.Visible = True
            j9CHp1q.Visible = True
            Me0j2D9.Visible = True
        End If
    End Sub

    Private Sub Wf65_Click(sender As Object, e As EventArgs)
        If Wf65.Text = "SIMPAN" Then
            Bg7i()
        Else
            UpdateTransaksi()
        End If
    End Sub

    Private Sub UpdateTransaksi()
        Dim strDate, strDate2 As String
        If q2Z0.Text = "" Then
            MsgBox("Tanggal tidak boleh kosong...", 16, "Validasi.")
            q2Z0.Focus()
            Exit Sub
        End If
        If n6DH.Text = "NaN" Then
            MsgBox("Tidak ada saldo...", 16, "Validasi.")
            n6DH.Focus()
            Exit Sub
        End If
        Try
            strDate = CDate(q2Z0.Text).ToString("yyyy/MM/dd")
            strDate2 = CDate(m0SR.Text).ToString("yyyy/MM/dd")
            Dim ad As String
            ad = String.Empty
            If Jr7o2H0.SelectedIndex = 0 Then
                ad = "kas"
                Jr7o2H0.Text = ad
            ElseIf Jr7o2H0.SelectedIndex = 1 Then
                ad = "bank_masuk"
                Jr7o2H0.Text = CStr(ad)
            ElseIf Jr7o2H0.SelectedIndex = 2 Then
                ad = "bank_keluar"
                Jr7o2H0.Text = ad
            ElseIf Jr7o2H0.SelectedIndex = 3 Then
                ad = "pemb_pribadi"
                Jr7o2H0.Text = ad
                Jr7o2H0.Text = CStr(ad)
            ElseIf Jr7o2H0.SelectedIndex = 4 Then
                ad = "bank_keluar"
                Jr7o2H0.Text = CStr(ad)
            ElseIf Jr7o2H0.SelectedIndex = 5 Then
                ad = "jurnal"
                Jr7o2H0.Text = ad
            End If
            Dim Query As String
            Query = "INSERT INTO tblBKK(wkt,kode_jurnal,kode_akun,kode_customer,ket,tgl,tgl_post,journal_type,kurs,debet,kredit,kurs_debet,kurs_kredit,bg,posisi) VALUES(@p0,@p1,@p2,@p3,@p4,@p5,@p6,@p7,@p8,@p9,@p10,@p11,@p12,@p13,@p14)"
            If Ⴍ.dabekData(Query, Ce3r.Text, ad, strDate, CStr(Val(Ep1c.Text)), Ey1w.Text, CStr(Val(p6TH.Text)), Yj42.Text, CStr(Val(w2P0Wmo.Text)), CStr(Val(n6DH.Text)), CStr(Val(x6YA.Text)), strDate2, n1K2MgH.Text, Kf5y7BL.Text, Me.Text, n9GC.Text) > 0 Then
                Ⴍ.DeleteHistoryInputTransaction()
                Ⴍ.updateHistoryTransaksi(" menambahkan data transaksi kas No Bukti : " & Val(n9GC.Text))
                b4W7()
                ႳႭ = 1
                Ja2j()
                MsgBox("Sukses menambah data kas", MsgBoxStyle.Information, "Informasi.")
                b8S7()
                TampilTotalDebet()
                TampilTotalKredit()
            End If
            ResetInput()
            Ⴍ.EndTransactions()
        Catch ex As Exception
            MsgBox(ex.Message)
            Ⴍ.EndTransactions()
        End Try
    End Sub

End Class
