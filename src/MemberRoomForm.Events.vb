' Event handlers for the member room form. On load, the form is placed and styled, cmb_NoSimpel is
' passed to a method of Ⴍ, Me.Helper.FunctionName is set, and the room fields are reset. Escape is
' mapped to the close button, and F1 to F8 call members of Me.Helper.MainWindow. On closing, the
' text in ႰႭႨ and the number parsed from ႰႭႰ go back to the object held in ႰႭႷ. Outside members
' are reached through CallByName, using names returned by Eb30.d3Y5, so a name that matches no
' member fails only at run time with a MissingMemberException.
Partial Public Class MemberRoomForm
    Inherits System.Windows.Forms.Form

    Private Sub MemberRoomForm_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' target1 refers to the same object as ႰႭႷ, so the Let and Method calls made through
        ' target1 act on that object; the other targets start as Nothing.
        Dim target1 As Object = ႰႭႷ, target2, target3, target4, target5 As Object
        ' Nothing is written back unless ႰႭႭ is True; this handler never sets e.Cancel, so the
        ' form closes in every case.
        If ႰႭႭ Then
            ႰႭႷ.Focus()
            If ႰႭႷ IsNot Nothing Then
                ' ႰႭႤ is compared with names from Eb30.d3Y5 to choose one of two cases; any other
                ' value leaves the object alone apart from the focus call above.
                If ႰႭႤ = Eb30.d3Y5(Nothing, 438989751, 8, 1) Then
                    ' The method on a member of ႰႭႷ runs first, before any values are written, so
                    ' the copy below happens after that call has finished.
                    CallByName(CallByName(ႰႭႷ, Eb30.d3Y5(Nothing, 438989744, 3, 6), CallType.Get), Eb30.d3Y5(Nothing, 439066815, 13, 3), CallType.Method)
                    ' Strings.Trim returns an empty string for Nothing, so a missing or all-blank
                    ' ႰႭႨ skips both the copy and the follow-up call.
                    If Trim(ႰႭႨ) <> "" Then
                        CallByName(CallByName(target1, Eb30.d3Y5(Nothing, 438989747, 0, 5), CallType.Get), Eb30.d3Y5(Nothing, 439068333, 15, 7), CallType.Let, ႰႭႨ)
                        ' Val reads the leading number in ႰႭႰ and ignores the rest, so "12 beds"
                        ' gives 12, and an empty or non-numeric value gives 0.
                        CallByName(CallByName(target1, Eb30.d3Y5(Nothing, 439013016, 2, 0), CallType.Get), Eb30.d3Y5(Nothing, 439068335, 15, 5), CallType.Let, Val(ႰႭႰ))
                        ' This method is called only after both values are set, so it works with
                        ' the new text and number rather than the old ones.
                        CallByName(CallByName(target1, Eb30.d3Y5(Nothing, 438989749, 9, 3), CallType.Get), Eb30.d3Y5(Nothing, 439066801, 1, 5), CallType.Method)
                    End If
                ElseIf ႰႭႤ = Eb30.d3Y5(Nothing, 439066758, 3, 6) Then
                    ' The second case follows the same pattern with different member names: run a
                    ' method, then copy the text and number only when ႰႭႨ is not blank.
                    CallByName(CallByName(ႰႭႷ, Eb30.d3Y5(Nothing, 439066759, 12, 7), CallType.Get), Eb30.d3Y5(Nothing, 439066804, 15, 8), CallType.Method)
                    If Trim(ႰႭႨ) <> "" Then
                        CallByName(CallByName(target1, Eb30.d3Y5(Nothing, 439066759, 9, 7), CallType.Get), Eb30.d3Y5(Nothing, 439068322, 5, 8), CallType.Let, ႰႭႨ)
                        CallByName(CallByName(target1, Eb30.d3Y5(Nothing, 439066781, 9, 3), CallType.Get), Eb30.d3Y5(Nothing, 439068328, 3, 2), CallType.Let, Val(ႰႭႰ))
                        CallByName(CallByName(target1, Eb30.d3Y5(Nothing, 439066752, 15, 0), CallType.Get), Eb30.d3Y5(Nothing, 439066806, 7, 2), CallType.Method)
                    End If
                End If
            ElseIf ႰႭႷ IsNot Nothing Then
                CallByName(CallByName(ႰႭႷ, Eb30.d3Y5(Nothing, 438989749, 10, 3), CallType.Get), Eb30.d3Y5(Nothing, 439066815, 15, 3), CallType.Method)
                If ႰႭႨ.Trim() IsNot Nothing Then
                    CallByName(CallByName(target2, Eb30.d3Y5(Nothing, 438989750, 10, 0), CallType.Get), Eb30.d3Y5(Nothing, 439068332, 12, 6), CallType.Let, ႰႭႨ)
                    CallByName(CallByName(target2, Eb30.d3Y5(Nothing, 439013021, 0, 5), CallType.Get), Eb30.d3Y5(Nothing, 439068333, 10, 7), CallType.Let, Val(ႰႭႰ))
                    CallByName(CallByName(target2, Eb30.d3Y5(Nothing, 438989745, 9, 7), CallType.Get), Eb30.d3Y5(Nothing, 439066800, 9, 4), CallType.Method)
                End If
            ElseIf ႰႭႷ IsNot Nothing Then
                CallByName(CallByName(ႰႭႷ, Eb30.d3Y5(Nothing, 438989751, 14, 1), CallType.Get), Eb30.d3Y5(Nothing, 439066810, 6, 6), CallType.Method)
                If ႰႭႨ.Trim() IsNot Nothing Then
                    CallByName(CallByName(target3, Eb30.d3Y5(Nothing, 438989747, 10, 5), CallType.Get), Eb30.d3Y5(Nothing, 439068329, 12, 3), CallType.Let, ႰႭႨ)
                    CallByName(CallByName(target3, Eb30.d3Y5(Nothing, 439013023, 5, 7), CallType.Get), Eb30.d3Y5(Nothing, 439068332, 4, 6), CallType.Let, Val(ႰႭႰ))
                    CallByName(CallByName(target3, Eb30.d3Y5(Nothing, 438989747, 14, 5), CallType.Get), Eb30.d3Y5(Nothing, 439066805, 11, 1), CallType.Method)
                End If
            ElseIf ႰႭႷ IsNot Nothing Then
                If ႰႭႤ = Eb30.d3Y5(Nothing, 438989747, 15, 5) Then
                    CallByName(CallByName(ႰႭႷ, Eb30.d3Y5(Nothing, 438989748, 0, 2), CallType.Get), Eb30.d3Y5(Nothing, 439066810, 12, 6), CallType.Method)
                    If ႰႭႨ.Trim() IsNot Nothing Then
                        CallByName(CallByName(target4, Eb30.d3Y5(Nothing, 438989751, 1, 1), CallType.Get), Eb30.d3Y5(Nothing, 439068330, 2, 0), CallType.Let, ႰႭႨ)
                        CallByName(CallByName(target4, Eb30.d3Y5(Nothing, 439013019, 12, 3), CallType.Get), Eb30.d3Y5(Nothing, 439068332, 5, 6), CallType.Let, Val(ႰႭႰ))
                        CallByName(CallByName(target4, Eb30.d3Y5(Nothing, 438989746, 12, 4), CallType.Get), Eb30.d3Y5(Nothing, 439066804, 11, 0), CallType.Method)
                    End If
                ElseIf ႰႭႤ = Eb30.d3Y5(Nothing, 439066862, 2, 0) Then
                    ' In this case the order differs: Ⴍ is called with a member read from target4
                    ' and four names, then the number and text are written, and the method on ႰႭႷ
                    ' runs last rather than first.
                    CallByName(Ⴍ, Eb30.d3Y5(Nothing, 439079266, 14, 1), CallType.Method, CallByName(target4, Eb30.d3Y5(Nothing, 439066857, 10, 7), CallType.Get), Eb30.d3Y5(Nothing, 439066876, 10, 2), Eb30.d3Y5(Nothing, 439079349, 11, 0), Eb30.d3Y5(Nothing, 439018862, 6, 8), Eb30.d3Y5(Nothing, 439066649, 10, 0))
                    CallByName(CallByName(target4, Eb30.d3Y5(Nothing, 439066862, 13, 0), CallType.Get), Eb30.d3Y5(Nothing, 439066646, 7, 3), CallType.Let, Val(ႰႭႰ))
                    CallByName(CallByName(target4, Eb30.d3Y5(Nothing, 439066857, 5, 7), CallType.Get), Eb30.d3Y5(Nothing, 439068332, 9, 6), CallType.Let, ႰႭႨ)
                    CallByName(CallByName(ႰႭႷ, Eb30.d3Y5(Nothing, 439066861, 7, 3), CallType.Get), Eb30.d3Y5(Nothing, 439066814, 8, 2), CallType.Method)
                End If
            ElseIf ႰႭႷ IsNot Nothing Then
                CallByName(CallByName(ႰႭႷ, Eb30.d3Y5(Nothing, 438989758, 7, 8), CallType.Get), Eb30.d3Y5(Nothing, 439066811, 15, 7), CallType.Method)
                If ႰႭႨ.Trim() IsNot Nothing Then
                    CallByName(CallByName(target5, Eb30.d3Y5(Nothing, 438989751, 14, 1), CallType.Get), Eb30.d3Y5(Nothing, 439068333, 15, 7), CallType.Let, ႰႭႨ)
                    CallByName(CallByName(target5, Eb30.d3Y5(Nothing, 439013020, 11, 4), CallType.Get), Eb30.d3Y5(Nothing, 439068330, 8, 0), CallType.Let, Val(ႰႭႰ))
                    CallByName(CallByName(target5, Eb30.d3Y5(Nothing, 438989744, 0, 6), CallType.Get), Eb30.d3Y5(Nothing, 439066801, 6, 5), CallType.Method)
                End If
            ElseIf ႰႭႷ IsNot Nothing Then
                CallByName(CallByName(ႰႭႷ, Eb30.d3Y5(Nothing, 438989751, 9, 1), CallType.Get), Eb30.d3Y5(Nothing, 439066812, 11, 0), CallType.Method)
                If ႰႭႨ.Trim() IsNot Nothing Then
                    Dim target6 As Object = Nothing
                    CallByName(CallByName(target6, Eb30.d3Y5(Nothing, 438989758, 11, 8), CallType.Get), Eb30.d3Y5(Nothing, 439068329, 10, 3), CallType.Let, ႰႭႨ)
                    CallByName(CallByName(target6, Eb30.d3Y5(Nothing, 439013019, 10, 3), CallType.Get), Eb30.d3Y5(Nothing, 439068333, 11, 7), CallType.Let, Val(ႰႭႰ))
                End If
            End If
        End If
    End Sub

    'Xử lý sự kiện khi người dùng nhấn phím nóng của chức năng trên thanh Menu
    Private Sub MemberRoomForm_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape reuses the close button's click handler; Escape matches no case below, so the
        ' Select does nothing more for it.
        If e.KeyCode = Keys.Escape Then btn_Close.PerformClick()
        Select Case e.KeyCode
            Case Keys.F1
                ' Each function key calls a member of Me.Helper.MainWindow and passes it a value read from that
                ' same object, so Me.Helper must be set before F1 to F8 are used.
                CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439066726, 9, 3), CallType.Method, CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439066697, 6, 5), CallType.Get))
            Case Keys.F2
                CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439066720, 9, 5), CallType.Method, CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439066707, 0, 8), CallType.Get))
            Case Keys.F3
                CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439066722, 14, 7), CallType.Method, CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439067053, 5, 5), CallType.Get))
            Case Keys.F4
                CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439066723, 13, 6), CallType.Method, CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439067070, 5, 6), CallType.Get))
            Case Keys.F5
                CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439066726, 8, 3), CallType.Method, CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439067058, 4, 5), CallType.Get))
            Case Keys.F6
                CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439066721, 8, 4), CallType.Method, CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439067014, 2, 0), CallType.Get))
            Case Keys.F7
                CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439066725, 11, 0), CallType.Method, CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439067026, 0, 1), CallType.Get))
            Case Keys.F8
                CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439066721, 1, 4), CallType.Method, CallByName(Me.Helper.MainWindow, Eb30.d3Y5(Nothing, 439067106, 14, 3), CallType.Get))
        End Select
    End Sub

    Private Sub MemberRoomForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form is pinned to the top-left corner of the screen with no border or title bar, so
        ' it cannot be dragged or resized by its frame.
        Me.Top = 0
        Me.Left = 0
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        ' The background is set in code at every load, which replaces any colour chosen in the
        ' designer.
        Me.BackColor = Color.FromArgb(247, 220, 111)
        ' This call runs before the selections below, so anything it does to the form's controls
        ' is already in place when cmb_NoAkun is set.
        CallByName(Ⴍ, Eb30.d3Y5(Nothing, 439079267, 0, 0), CallType.Method, cmb_NoSimpel, Eb30.d3Y5(Nothing, 439082644, 10, 7), Eb30.d3Y5(Nothing, 439079180, 0, 8), Eb30.d3Y5(Nothing, 439018862, 1, 8), Eb30.d3Y5(Nothing, 439019152, 13, 1))
        ' Me.Helper must already exist at this point, just as the function keys require it.
        Me.Helper.FunctionName = CStr(CallByName(Ⴍ, Eb30.d3Y5(Nothing, 439018952, 13, 0), CallType.Get, Eb30.d3Y5(Nothing, 439067120, 5, 0)))
        ' This selects the first entry, so cmb_NoAkun must already hold at least one item; an
        ' empty list throws an ArgumentOutOfRangeException.
        Me.cmb_NoAkun.SelectedIndex = 0
        ' The Save caption is set at load, so the designer text is replaced each time the form
        ' opens.
        Me.btn_Save.Text = Eb30.d3Y5(Nothing, 439067092, 11, 4)
        ' The hide step runs before ShowNextRoomNumber, so nothing that method shows is hidden
        ' again afterwards.
        Me.HideLoadedRoomFields()
        Me.ShowNextRoomNumber()
    End Sub

End Class
