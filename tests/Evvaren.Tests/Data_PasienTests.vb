Imports System.IO

''' <summary>
''' Each test opens the screen through the main window's button. xUnit disposes the instance after
''' every test, which closes all open forms and deletes every DBPASIEN row whose NAMA starts with
''' ZZTEST.
''' </summary>
Public Class Data_PasienTests
    Implements IDisposable

    ''' <summary>
    ''' Both names start with ZZTEST, so the LIKE cleanup in Dispose removes them.
    ''' </summary>
    Const A = "ZZTEST ANI", B = "ZZTEST BUDI"

    Public Sub Dispose() Implements IDisposable.Dispose
        ' ToList copies OpenForms first, since closing a form changes that collection while it is
        ' walked.
        For Each f In Application.OpenForms.Cast(Of Form).ToList() : f.Close() : Next
        Db.Execute("DELETE FROM DBPASIEN WHERE NAMA LIKE 'ZZTEST%'")
    End Sub

    Private Shared Function Open() As Data_Pasien
        Return Ui.OpenScreen(Of Data_Pasien)(Function(m) m.Data_PasienButton)
    End Function

    ' Types a name and clicks Save (or Update); returns the message boxes' texts.
    Private Shared Function Save(ByVal f As Data_Pasien, ByVal name As String) As String
        f.txtNama.Text = name
        ' String.Join with " / " puts all box texts on one line; an empty result means no box
        ' appeared.
        Return String.Join(" / ", Ui.Answer(Sub() f.btnSimpan.PerformClick()))
    End Function

    Private Shared Function IdOf(ByVal name As String) As Integer
        Return Db.ReadInteger("SELECT MAX(ID_PASIEN) FROM DBPASIEN WHERE NAMA = '" & name & "'")
    End Function

    <Fact>
    Public Sub OpeningSetsFontsAndSuggestsSavedNames()
        Save(Open(), A)
        Dim f = Open()
        Assert.Equal(14.0F, f.txtNama.Font.Size)
        Assert.Equal(14.0F, f.btnSimpan.Font.Size)
        Assert.Contains(A, f.txtCariNama.AutoCompleteCustomSource.Cast(Of String))
    End Sub

    <Fact>
    Public Sub SaveStoresTwoPatientsAndRefusesAnExistingName()
        Dim f = Open()
        ' IdOf then finds the lower-case input under A's upper-case spelling.
        Assert.Equal("", Save(f, "zztest ani"))
        Assert.Equal(IdOf(A).ToString, f.txtIdPasien.Text)
        ' After a save the button reads Update, so the next Save on the same form renames the
        ' patient instead of inserting one.
        Assert.Equal("Update", f.btnSimpan.Text)
        Dim g = Open()
        Assert.Equal("", Save(g, B))
        Assert.NotEqual(0, IdOf(B))
        Dim h = Open()
        Assert.Contains("Data pasien sudah ada", Save(h, A))
        Assert.Equal(1, Db.ReadInteger("SELECT COUNT(*) FROM DBPASIEN WHERE NAMA = '" & A & "'"))
        Assert.Equal("", h.txtIdPasien.Text)
    End Sub

    <Fact>
    Public Sub UpdateRenamesThePatientAndRefusesAnotherPatientsName()
        Dim f = Open()
        Save(f, A)
        Dim id = IdOf(A)
        ' The second Save on f is an update: the same id now carries the new name.
        Assert.Equal("", Save(f, A & " RAHAYU"))
        Assert.Equal(id, IdOf(A & " RAHAYU"))
        Dim g = Open()
        Save(g, B)
        Assert.Contains("Nama pasien sudah terdaftar", Save(g, A & " RAHAYU"))
        Assert.NotEqual(0, IdOf(B))
        Assert.Equal("", Save(g, B & " SANTOSO"))
        Assert.NotEqual(0, IdOf(B & " SANTOSO"))
        ' A name that is part of another patient's name is no duplicate: A is part of A RAHAYU.
        Dim h = Open()
        Save(h, A)
        Assert.Equal("", Save(h, A))
    End Sub

    <Fact>
    Public Sub SaveWritesBothPhotosIntoHasilFotoUnderThePatientsName()
        Dim folder = Path.Combine(Application.StartupPath, "hasil_foto")
        Dim f = Open()
        ' Both images are set. The Finally deletes the whole folder even when an assertion fails.
        f.picTTD.Image = New Bitmap(4, 4)
        f.PictureBox2.Image = New Bitmap(4, 4)
        Save(f, B)
        Try
            Assert.True(File.Exists(Path.Combine(folder, B & ".jpg")))
            Assert.True(File.Exists(Path.Combine(folder, B & ".png")))
        Finally
            Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub CloseClosesTheScreen()
        Dim f = Open()
        f.btnTutup.PerformClick()
        Assert.True(f.IsDisposed)
    End Sub

End Class
