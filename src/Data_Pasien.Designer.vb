Partial Class Data_Pasien

    Friend WithEvents txtIdPasien As TextBox
    Friend WithEvents txtNama As TextBox
    Friend WithEvents txtCariNama As TextBox
    Friend WithEvents picTTD As PictureBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents btnSimpan As Button
    Friend WithEvents btnTutup As Button

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        txtIdPasien = New TextBox With {.Location = New Point(150, 12), .Size = New Size(120, 30)}
        txtNama = New TextBox With {.Location = New Point(150, 52), .Size = New Size(350, 30)}
        txtCariNama = New TextBox With {.Location = New Point(150, 92), .Size = New Size(350, 30)}
        picTTD = New PictureBox With {.Location = New Point(12, 172), .Size = New Size(175, 120), .BorderStyle = BorderStyle.FixedSingle}
        PictureBox2 = New PictureBox With {.Location = New Point(197, 172), .Size = New Size(175, 120), .BorderStyle = BorderStyle.FixedSingle}
        btnSimpan = New Button With {.Text = "Save", .Location = New Point(12, 302), .Size = New Size(175, 40)}
        btnTutup = New Button With {.Text = "Close", .Location = New Point(197, 302), .Size = New Size(175, 40)}
        ' Labels (Load sets their font to Tahoma 14, as the fields'): what each field and picture is.
        For Each c In {(New Point(12, 15), "ID pasien"), (New Point(12, 55), "Nama"), (New Point(12, 95), "Cari nama"), (New Point(12, 135), "Tanda tangan"), (New Point(197, 135), "Foto")}
            Controls.Add(New Label With {.Text = c.Item2, .Location = c.Item1, .Size = New Size(135, 30)})
        Next
        AddHandler btnSimpan.Click, AddressOf btnSimpan_Click
        AddHandler btnTutup.Click, AddressOf btnTutup_Click
        Controls.AddRange({txtIdPasien, txtNama, txtCariNama, picTTD, PictureBox2, btnSimpan, btnTutup})
        ClientSize = New Size(512, 354)
        Text = "Data Pasien"
    End Sub

End Class
