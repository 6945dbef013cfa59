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
        txtIdPasien = New TextBox With {.Location = New Point(12, 12), .Size = New Size(120, 30)}
        txtNama = New TextBox With {.Location = New Point(12, 52), .Size = New Size(360, 30)}
        txtCariNama = New TextBox With {.Location = New Point(12, 92), .Size = New Size(360, 30)}
        picTTD = New PictureBox With {.Location = New Point(12, 132), .Size = New Size(175, 120)}
        PictureBox2 = New PictureBox With {.Location = New Point(197, 132), .Size = New Size(175, 120)}
        btnSimpan = New Button With {.Text = "Save", .Location = New Point(12, 262), .Size = New Size(175, 40)}
        btnTutup = New Button With {.Text = "Close", .Location = New Point(197, 262), .Size = New Size(175, 40)}
        AddHandler btnSimpan.Click, AddressOf btnSimpan_Click
        AddHandler btnTutup.Click, AddressOf btnTutup_Click
        Controls.AddRange({txtIdPasien, txtNama, txtCariNama, picTTD, PictureBox2, btnSimpan, btnTutup})
        ClientSize = New Size(384, 314)
        Text = "Data Pasien"
    End Sub

End Class
