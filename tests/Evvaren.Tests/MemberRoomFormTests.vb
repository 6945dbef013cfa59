Imports System.Reflection

Public Class MemberRoomFormTests
    Implements IDisposable

    Private ReadOnly f As MemberRoomForm

    ''' <summary>
    ''' Each test gets a fresh form: the schema is applied, rows left under the T3ST prefix are
    ''' removed and the screen is opened from a new main window, so Rows starts at zero for every
    ''' test id card.
    ''' </summary>
    Public Sub New()
        Db.ApplySchema()
        Db.Execute("DELETE FROM TBRM WHERE NO_KTP LIKE 'T3ST%'")
        f = Ui.OpenScreen(Of MemberRoomForm)(Function(m) m.MemberRoomFormButton)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The close goes through Ui.Answer because closing can show a message box. EscapeCloses
        ' has already disposed the form, hence the IsDisposed check.
        If Not f.IsDisposed Then Ui.Answer(Sub() f.Close())
        MainWindow.Current.Close()
        Db.Execute("DELETE FROM TBRM WHERE NO_KTP LIKE 'T3ST%'")
    End Sub

    Private Shared Function Rows(ByVal ktp As String) As Integer
        ' Counts the stored rows for one id card; in these tests the result is 0 or 1.
        Return Db.ReadInteger("SELECT COUNT(*) FROM TBRM WHERE NO_KTP = '" & ktp & "'")
    End Function

    Private Function Save(ByVal ktp As String, ByVal room As String) As List(Of String)
        f.txt_NoKtp.Text = ktp : f.txt_NoHp.Text = "12345" : f.txt_Email.Text = " a@b.c " : f.txt_SaldoTtrRph.Text = "0" : f.txt_RoomNo.Text = room
        Return Ui.Answer(Sub() f.btn_Save.PerformClick())
    End Function

    Private Sub Key(ByVal k As Keys)
        ' OnKeyDown is protected, so it is reached by reflection. Invoke wraps any exception the
        ' handler raises in TargetInvocationException, which FunctionKeysStopAtHiddenNames
        ' unwraps.
        GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {New KeyEventArgs(k)})
    End Sub

    <Fact>
    Public Sub OpeningSetsPositionAndColourAndStaysOpen()
        Assert.Equal(0, f.Top)
        Assert.Equal(Color.FromArgb(247, 220, 111).ToArgb(), f.BackColor.ToArgb())
        Assert.Equal(FormBorderStyle.None, f.FormBorderStyle)
        Assert.Contains(f, Application.OpenForms.Cast(Of Form))
    End Sub

    <Fact>
    Public Sub SavingTwoMembersInsertsAndResets()
        Save("T3ST-001", "90001")
        Save("T3ST-002", "90002")
        Assert.Equal(1, Rows("T3ST-001"))
        Assert.Equal(1, Rows("T3ST-002"))
        Assert.Equal("a@b.c", Db.ReadText("SELECT EMAIL FROM TBRM WHERE NO_KTP = 'T3ST-002'"))
        ' After a save the form resets to a new entry, and the room number becomes the next one:
        ' after saving 90002 it shows 90003.
        Assert.Equal("NEW_MEMBER", f.txt_NoKtp.Text)
        Assert.Equal("NEW Room", f.btn_NewRoom.Text)
        Assert.Equal("90003", f.txt_RoomNo.Text)
    End Sub

    <Fact>
    Public Sub DuplicateIdCardAndTrainingUserAreRefused()
        Save("T3ST-003", "90001")
        Dim texts = Save("T3ST-003", "90002")
        ' A second save with the same id card is refused with a message, the count stays 1, and
        ' the typed id card is kept rather than reset.
        Assert.Contains(texts, Function(t) t.Contains("ID CARD HAS RECORDING"))
        Assert.Equal(1, Rows("T3ST-003"))
        Assert.Equal("T3ST-003", f.txt_NoKtp.Text)
        ' The id card TRAININGUSER is refused with a message containing Mode Latihan, and no row
        ' is written.
        texts = Save("TRAININGUSER", "90003")
        Assert.Contains(texts, Function(t) t.Contains("Mode Latihan"))
        Assert.Equal(0, Rows("TRAININGUSER"))
    End Sub

    <Fact>
    Public Sub LoadingARoomFillsItsMember()
        Save("T3ST-004", "90004")
        ' Only the second member is saved with the voucher box checked, so loading each room shows
        ' whether the stored flag comes back.
        f.chk_Voucher.Checked = True
        Save("T3ST-005", "90005")
        f.txt_RoomNo.Text = "90004"
        f.btn_LoadRoom.PerformClick()
        Assert.Equal("T3ST-004", f.txt_NoKtp.Text)
        ' The phone saved as 12345 comes back as +62812345.
        Assert.Equal("+62812345", f.txt_NoHp.Text)
        Assert.False(f.chk_Voucher.Checked)
        f.txt_RoomNo.Text = "90005"
        f.btn_LoadRoom.PerformClick()
        Assert.Equal("T3ST-005", f.txt_NoKtp.Text)
        Assert.True(f.chk_Voucher.Checked)
        f.txt_NoKtp.Text = "kept"
        ' A room number with no member leaves the fields as they were.
        f.txt_RoomNo.Text = "99999"
        f.btn_LoadRoom.PerformClick()
        Assert.Equal("kept", f.txt_NoKtp.Text)
    End Sub

    <Fact>
    Public Sub LoadingARoomShowsItsMembersPhotoAndSavingKeepsTheShownPhoto()
        Save("T3ST-006", "90006")
        ' Photos live in a PICTURES folder under the start-up path, named by id card with .JPG.
        ' Finally removes the folder even when an assertion fails.
        Dim folder = IO.Path.Combine(Application.StartupPath, "PICTURES")
        IO.Directory.CreateDirectory(folder)
        Using photo As New Bitmap(8, 6)
            photo.Save(IO.Path.Combine(folder, "T3ST-006.JPG"), Imaging.ImageFormat.Jpeg)
        End Using
        Try
            f.txt_RoomNo.Text = "90006"
            Assert.Empty(Ui.Answer(Sub() f.btn_LoadRoom.PerformClick()))
            Assert.Equal(New Size(8, 6), f.pic_Photo.Image.Size)
            ' Saving another member while that photo is shown writes the photo under the new id
            ' card's name.
            Save("T3ST-007", "90007")
            Assert.True(IO.File.Exists(IO.Path.Combine(folder, "T3ST-007.JPG")))
        Finally
            IO.Directory.Delete(folder, True)
        End Try
    End Sub

    <Fact>
    Public Sub NewRoomResetsTheFields()
        f.txt_NoKtp.Text = "x" : f.txt_SisaMaxTrx.Text = "y" : f.txt_SaldoTtrRph.Text = "5" : f.txt_RoomNo.Text = ""
        f.btn_NewRoom.PerformClick()
        Assert.Equal("NEW_MEMBER", f.txt_NoKtp.Text)
        Assert.Equal("CONFIRMED", f.txt_SisaMaxTrx.Text)
        Assert.Equal("0", f.txt_SaldoTtrRph.Text)
        ' The expected room is the highest RM_NAME read as a number plus one, or 1 when the table
        ' has no rows.
        Assert.Equal(CStr(Db.ReadInteger("SELECT COALESCE(MAX(CAST(RM_NAME AS numeric)), 0) + 1 FROM TBRM")), f.txt_RoomNo.Text)
    End Sub

    <Fact>
    Public Sub EscapeCloses()
        Key(Keys.Escape)
        Assert.True(f.IsDisposed)
    End Sub

    <Fact>
    Public Sub FunctionKeysStopAtHiddenNames()
        ' Each of F1 to F8 is expected to throw. Because the reflection call wraps the error, the
        ' test checks the inner exception.
        For Each k In {Keys.F1, Keys.F2, Keys.F3, Keys.F4, Keys.F5, Keys.F6, Keys.F7, Keys.F8}
            Dim ex = Assert.Throws(Of TargetInvocationException)(Sub() Key(k))
            Assert.IsType(Of MissingMemberException)(ex.InnerException)
        Next
    End Sub

    <Fact>
    Public Sub ClosingCallsBackIntoTheCallerWhenAsked()
        ' With ႰႭႭ True and ႰႭႷ set to the main window, closing is expected to show the message
        ' quoted below. ႰႭႭ is switched back off after the close.
        f.ႰႭႭ = True
        f.ႰႭႷ = MainWindow.Current
        Dim texts = Ui.Answer(Sub() f.Close())
        f.ႰႭႭ = False
        ' The first call back (a hidden name) stops with the program's exception message.
        Assert.Contains(texts, Function(t) t.Contains("No default member found for type 'MainWindow'"))
    End Sub

    <Fact>
    Public Sub ResizingFitsTheWindowOnItsScreen()
        ' A size far beyond any screen is set, and the form is expected to end up no larger than
        ' its screen's working area.
        f.Size = New Size(100000, 100000)
        Dim area = Screen.FromControl(f).WorkingArea
        Assert.True(f.Width <= area.Width AndAlso f.Height <= area.Height)
    End Sub

End Class
