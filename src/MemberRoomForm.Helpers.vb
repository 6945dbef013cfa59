Partial Public Class MemberRoomForm

    Private Sub MemberRoomForm_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Helper.WindowFit.Fit(Me)
    End Sub

    ''' <summary>Hides what By36 shows for a loaded room.</summary>
    Private Sub HideLoadedRoomFields()
        btn_SaveWithGuid.Visible = False
        txt_DetilCommission.Visible = False
        lbl_DetilCommission.Visible = False
    End Sub

    ''' <summary>The number of the new room: one past the highest saved.</summary>
    Private Sub ShowNextRoomNumber()
        txt_RoomNo.Text = CStr(Db.ReadInteger("SELECT COALESCE(MAX(CAST(RM_NAME AS numeric)), 0) + 1 FROM TBRM"))
    End Sub

    ''' <summary>Keeps the member's photo where By36 looks for it.</summary>
    Private Sub SavePhoto()
        If pic_Photo.Image Is Nothing Then Exit Sub
        System.IO.Directory.CreateDirectory(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "PICTURES"))
        pic_Photo.Image.Save(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "PICTURES", txt_NoKtp.Text.Trim() & ".JPG"), Imaging.ImageFormat.Jpeg)
    End Sub

    Private Sub txt_Gram_TextChanged(ByVal sender As Object, ByVal e As EventArgs)
        txt_camQeymet.Text = CStr(Val(txt_Gram.Text) * Val(txt_VahidQeymeti.Text))
    End Sub

    Private Sub txt_Gram_Leave(ByVal sender As Object, ByVal e As EventArgs)
        txt_Gram.Text = CStr(Val(txt_Gram.Text))
    End Sub

End Class

''' <summary>Holds the controls MemberRoomForm.InvoiceFields.vb's properties expose.</summary>
Public Class clsFaktura_Edit
    Public lbl_camCarat, lbl_camQey, lbl_carateDaxil, Label6, lbl_Count, lbl_vah, lbl_camWeig As Label
    Public txt_camCarate, txt_Gram, txt_camQeymet, txt_Count, txt_Code, txt_VahidQeymeti As TextBox
End Class
