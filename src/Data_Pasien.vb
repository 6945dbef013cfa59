' Patient data entry form: it loads patient names into the name-search box's autocomplete list,
' sets a uniform font, and saves a patient's name and two pictures. The save button has two modes
' selected by its caption. "Save" inserts a new row and its returned ID is put in txtIdPasien,
' which switches the form to "Update". "Update" rewrites the row with that ID after a
' duplicate-name check. Both paths then write the pictures to files named after the patient.
Partial Class Data_Pasien
    Inherits System.Windows.Forms.Form

    Private Sub LoadAutoCompleteNama()

        Dim coll As IList = New AutoCompleteStringCollection
        Try
            Using conn = Db.OpenConnection
                Dim query As String = "SELECT Nama FROM DBPASIEN"
                Using cmd As Object = New Npgsql.NpgsqlCommand(query, conn)
                    Using rd = cmd.ExecuteReader
                        Do While rd.Read = True
                            coll.Add(rd("Nama").ToString)
                        Loop
                    End Using
                End Using
            End Using
            ' Set only after every name has been read, so a failed query leaves the search box's
            ' earlier autocomplete settings in place.
            txtCariNama.AutoCompleteMode = AutoCompleteMode.SuggestAppend
            txtCariNama.AutoCompleteSource = AutoCompleteSource.CustomSource
            txtCariNama.AutoCompleteCustomSource = TryCast(coll, AutoCompleteStringCollection)
        Catch ex As Exception
            MessageBox.Show("error auto" & ex.Message)
        End Try
    End Sub
    Private Sub Data_Pasien_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        AturUkuranFont()
        LoadAutoCompleteNama()
    End Sub

    Private Sub AturUkuranFont()
        ' Me.Controls holds only top-level controls, so text boxes, labels and buttons inside
        ' panels or group boxes keep their own font.
        For Each ctrl As Control In Me.Controls

            If TypeOf ctrl Is TextBox Then
                TryCast(ctrl, Control).Font = New Font("Tahoma", 14, FontStyle.Regular, GraphicsUnit.Point, 0)
            End If
        Next
        For Each ctrl As Control In Controls


            If TypeOf ctrl Is Label Then
                TryCast(ctrl, Control).Font = New Font("Tahoma", 14, FontStyle.Regular, GraphicsUnit.Point, 0)
            End If
        Next
        For Each ctrl As Control In Controls

            If TypeOf ctrl Is Button Then
                TryCast(ctrl, Control).Font = New Font("Tahoma", 14, FontStyle.Regular, GraphicsUnit.Point, 0)
            End If
        Next
    End Sub

    Private Sub btnTutup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    ''' <summary>
    ''' Both files take their name from the trimmed patient name, so saving again under the same
    ''' name overwrites them; renaming a patient leaves the old files in place.
    ''' </summary>
    Public Sub SimpanFoto()
        If Not System.IO.Directory.Exists(System.IO.Path.Combine(Application.StartupPath, "hasil_foto")) Then
            System.IO.Directory.CreateDirectory(System.IO.Path.Combine(System.Windows.Forms.Application.StartupPath, "hasil_foto"))
        End If

        If Not picTTD.Image Is Nothing Then
            picTTD.Image.Save(System.IO.Path.Combine(Application.StartupPath, "hasil_foto", txtNama.Text.Trim & ".jpg"))

        End If
        If Not PictureBox2.Image Is Nothing Then
            PictureBox2.Image.Save(System.IO.Path.Combine(Application.StartupPath, "hasil_foto", txtNama.Text.Trim & ".png"))

        End If
    End Sub

    ' A click on either picture box picks the picture that SimpanFoto saves, as LedgerForm's picture boxes do.
    Private Sub Gambar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles picTTD.Click, PictureBox2.Click
        Using dialog As New OpenFileDialog With {.Filter = "Gambar|*.jpg;*.jpeg;*.png;*.bmp;*.gif"}
            If dialog.ShowDialog() = DialogResult.OK Then CType(sender, PictureBox).Image = Image.FromFile(dialog.FileName)
        End Using
    End Sub

    Private Sub btnSimpan_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The caption picks the mode; SimpanData changes it to "Update" after a successful insert.
        If btnSimpan.Text = "Save" Then
            ' A result of 1 from Cek_data means the name is already stored, so nothing is
            ' inserted.
            If Db.SelectValue("CallSistem.Cek_data('" & txtNama.Text.Trim.Replace("'", "''") & "')") = 1 Then
                MsgBox("Data pasien sudah ada", vbCritical, "Peringatan")
                txtNama.Focus()

            Else

                SimpanData()

            End If
        Else
            Dim nama As String = txtNama.Text.Trim.ToUpper.Replace("'", "''")
            ' LIKE with no % matches the exact name only, so a name that is part of another
            ' patient's name is no duplicate.
            Dim queryJumlah As String = "SELECT COUNT(*) From DBPASIEN Where NAMA LIKE'" & nama & "'"
            Dim queryMax As String = "SELECT MAX (ID_PASIEN) From DBPASIEN Where NAMA LIKE'" & nama & "'"
            Dim jumlah, idMax As Integer
            jumlah = Db.ReadInteger(queryJumlah)
            idMax = Db.ReadInteger(queryMax)
            ' Rejected if the name appears more than once, or once under another ID. Example:
            ' editing ID 7 with that name held by ID 7 gives jumlah 1 and idMax 7, so it passes;
            ' held by ID 5 gives idMax 5 ≠ 7, so it is rejected. An idMax of 0 skips the ID
            ' comparison.
            If jumlah > 1 OrElse (idMax <> 0 AndAlso idMax <> Val(txtIdPasien.Text)) Then
                MsgBox("Nama pasien sudah terdaftar", vbCritical, "Peringatan")
                txtNama.Focus()
            Else

                UbahData()
            End If
        End If
    End Sub

    ' Names are kept in upper case: the update check compares NAMA with the upper-cased text.
    Private Sub SimpanData()
        ' RETURNING hands back the new ID, which UbahData later reads from txtIdPasien to find
        ' this row.
        Using conn = Db.OpenConnection, cmd As New Npgsql.NpgsqlCommand("INSERT INTO DBPASIEN (NAMA) VALUES (@nama) RETURNING ID_PASIEN", conn)
            cmd.Parameters.AddWithValue("nama", txtNama.Text.Trim.ToUpper)
            txtIdPasien.Text = cmd.ExecuteScalar().ToString
        End Using
        SimpanFoto()
        ' The saved patient stays on the screen: the next click updates it.
        btnSimpan.Text = "Update"
    End Sub

    Private Sub UbahData()
        Using conn = Db.OpenConnection, cmd As New Npgsql.NpgsqlCommand("UPDATE DBPASIEN SET NAMA = @nama WHERE ID_PASIEN = @id", conn)
            cmd.Parameters.AddWithValue("nama", txtNama.Text.Trim.ToUpper)
            ' Val reads leading digits only; an empty or non-numeric box gives 0.
            cmd.Parameters.AddWithValue("id", CInt(Val(txtIdPasien.Text)))
            cmd.ExecuteNonQuery()
        End Using
        SimpanFoto()
    End Sub

End Class
