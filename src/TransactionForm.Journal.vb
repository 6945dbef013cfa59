Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports VB = Microsoft.VisualBasic
Imports System.Drawing.Printing
Imports System.Data.SqlClient


Partial Public Class TransactionForm
    Inherits System.Windows.Forms.Form

#Region " Variables "
    Dim ႳႥ As String

#End Region

#Region " Methods "
    Private Sub Ja2j()
        ' Val yields 0 for empty or non-numeric text, so no lines are built unless ႳႥ holds a
        ' number other than zero.
        If Val(ႳႥ) = 0 Then Exit Sub
        Dim w As String = String.Empty
        ' Kf5y7BL is appended with no separator, e.g. "A/5-B/C" and "D" give "A/5-B/CD". Val keeps
        ' the leading number, so "12x" becomes 12.
        Dim q As String = String.Concat(Ey1w.Text & "/" & Val(n6DH.Text) & "-" & n1K2MgH.Text & "/" & m0SR.Text, Kf5y7BL.Text)
        Dim p As String = String.Concat(Ey1w.Text & "/" & Val(n6DH.Text) & "-" & n1K2MgH.Text & "/" & m0SR.Text, Kf5y7BL.Text)

        ' Indexes 1 and 3 take this branch. Every other index, including -1 for no selection,
        ' takes the Else branch.
        If Jr7o2H0.SelectedIndex = 1 Or Jr7o2H0.SelectedIndex = 3 Then
            If Val(p6TH.Text) > 0 Then
                If Val(n6DH.Text) > 0 Then
                    ' A line is added only when both amounts are above zero. The separator goes in
                    ' only once w is non-empty, so the first line has none.
                    w = w & IIf(w <> "", "Zzwk", "") & Val(n9GC.Text) & "Dxqsww" & CDate(q2Z0.Text).ToString("ddMMyy") & "Xxtqn" & j.ႣႠ & "Ksq" & Val(p6TH.Text) & "Mhhmp" & Yj42.Text & "Kpx" & Val(n6DH.Text) & "Xkmxklm" & Val(ႳႭ) & "Zxmx" & Val(ႳႥ) & "Htrqlc" & q & "Xxtqn" & Yj42.Text & "Cwps" & p & "Mhos"
                End If
            End If
            If Val(Ep1c.Text) > 0 Then
                If Val(w2P0Wmo.Text) > 0 Then
                    w = w & IIf(w <> "", "Zzwm", "") & Val(n9GC.Text) & "Kpmy" & CDate(q2Z0.Text).ToString("MMyy") & "Xxtsvn" & j.ႣႠ & "Sks" & Val(Ep1c.Text) & "Mhhmp" & Ey1w.Text & "Kpxm" & Val(w2P0Wmo.Text) & "Xkmxklm" & Val(ႳႭ) & "Xkmxxq" & Val(ႳႥ) & "Mxhxx" & q & "Xxtsvn" & Yj42.Text & "Cwws" & p & "Choq"
                End If
            End If
            If Val(x6YA.Text) > 0 Then
                ' The bottle line needs only x6YA above zero.
                w = w & IIf(w <> "", "Zzwk", "") & Val(n9GC.Text) & "Kqx" & CDate(q2Z0.Text).ToString("yyMM") & "Xxtqn" & j.ႣႠ & "Kqs" & Val(3) & "Mhhmp" & Ⴍ.GetValue("Harg-600 ml") & "Xkms" & Val(x6YA.Text) & "Ytmksx" & Val(ႳႭ) & "Xkmxklm" & Val(ႳႥ) & "Htrqlc" & q & "Kqxw" & Yj42.Text & "Xhmh" & p & "Kpxq"
            End If

        Else
            If Val(p6TH.Text) > 0 Then
                If Val(n6DH.Text) > 0 Then
                    w = w & IIf(w <> "", "Zzwk", "") & Val(n9GC.Text) & "Dxsyks" & CDate(q2Z0.Text).ToString("yyyyMM") & "Xxtys" & j.ႣႠ & "Kyq" & Val(p6TH.Text) & "Mhhmp" & Yj42.Text & "Khs" & Val(n6DH.Text) & "Ytmks" & Val(ႳႭ) & "Ytmkx" & Val(ႳႥ) & "Khlmk" & q & "Kxtq" & Yj42.Text & "Clxw" & p & "Cpkk"
                End If
            End If

            If Val(Ep1c.Text) > 0 Then
                If Val(w2P0Wmo.Text) > 0 Then
                    w = w & IIf(w <> "", "Zzwm", "") & Val(n9GC.Text) & "Xxtqn" & CDate(q2Z0.Text).ToString("yyMM") & "Xxtsvn" & j.ႣႠ & "Kwqq" & Val(Ep1c.Text) & "Mhhmp" & Ey1w.Text & "Kwss" & Val(w2P0Wmo.Text) & "Xkmxklm" & Val(ႳႭ) & "Kwoxqo" & Val(ႳႥ) & "Xkmxxq" & q & "Xxtsvn" & Yj42.Text & "Chxq" & p & "Xhmh"
                End If
            End If

            If Val(x6YA.Text) > 0 Then
                w = w & IIf(w <> "", "Zzwk", "") & Val(n9GC.Text) & "Kxtw" & CDate(q2Z0.Text).ToString("yyMMdd") & "Xxtyn" & j.ႣႠ & "Kxtz" & Val(3) & "Mhhmp" & Ⴍ.GetValue("Harg-600 ml") & "Kxto" & Val(x6YA.Text) & "Ytmks" & Val(ႳႭ) & "Khtys" & Val(ႳႥ) & "Xkmxklm" & q & "Kyqx" & Yj42.Text & "Clnx" & p & "Kxtk"
            End If
        End If
    End Sub

    Private Sub o7ZR()
        Try
            ' Cancel skips the whole step.
            If MessageBox.Show("Ep1c date?", "P0Wmo", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.OK Then
                ' SelectedRows(0) throws when no row is selected. The steps below run whatever
                ' Execute returns.
                If Ⴍ.Execute("Ex2ed0l1r10q8s i0d0 f20r8o4m7 ExrAepnptlBioanxgReeTCermcpo8u3ncttFtihse, uSTtvr0u, CcLsso Excxp0u1n1t I    NEx1wnc1 uSItzer6u.E" & Val(Hb29.SelectedRows(0).Cells(0).Value) & "0 A6N0D0 Eext1e3n,t. EuDnA4csleL7e6ctmt ECGo1. P EFI0EEXHIaD74c6hGc KcL2c HCqY H0N7CTx4U Fi0d F Rr8oRwmZsC1.x SF8ox0r2m1aGt7i0o1nO.yS" & Val(Hb29.SelectedRows(0).Cells(0).Value) & "HNclmmGtl.NlOtBrr Nleo1x FtIc. RRPcRnERnRfAd0EoIPpt.N DposptyHDXmbAeXie7lz RcmDsstErocfm DpRtieo4jnFcsXbmww2 FiBErehlsXdt,www1.yO'MNelERPfLtr DnL5EaaNgemEe7") > 0 Then
                End If

                ႳႭ = 0 ' set new item flag

                ' ႳႭ is set to 0 first, so every line is built as new.
                Ja2j()

                MsgBox("Ebfidl0i9tC was saHv0eednP!", MsgBoxStyle.OkOnly, "MySetEttingYs")
                ResetInput()
            End If

        Catch ex As Exception
            ' A missing row or an unparsable date in q2Z0 ends the step here, and the later steps
            ' are skipped.
            MsgBox(ex.Message)
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' e.Cancel is never set, so focus always leaves the field.
    ''' </summary>
    Private Sub Ri56(sender As Object, e As System.ComponentModel.CancelEventArgs)
        q2Z0.Text = Ⴍ.FormatDate(q2Z0.Text)

        ' b8S7 runs only when the grid has no rows.
        If Hb29.RowCount = 0 Then b8S7()
    End Sub
End Class
