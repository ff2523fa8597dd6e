''' <summary>
''' Tests ctlPassword through its first child TextBox: the box fills the control, it shows one
''' asterisk per password character while the control's Text keeps the real characters, key presses
''' edit the password, and losing focus masks it all. Events are raised through reflection, and
''' xUnit builds a new instance, so a new control, for each test.
''' </summary>
Public Class ctlPasswordTests

    Private ReadOnly ctl As New ctlPassword()
    ''' <summary>
    ''' Relies on the TextBox being the control's first child.
    ''' </summary>
    Private ReadOnly box As TextBox = ctl.Controls(0)

    ' Raises a protected event method (OnKeyPress, OnLostFocus) as Windows Forms does.
    Private Sub Raise(ByVal target As Control, ByVal name As String, ByVal e As EventArgs)
        GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, New Object() {e})
    End Sub

    Private Sub Press(ByVal key As Char)
        Raise(box, "OnKeyPress", New KeyPressEventArgs(key))
    End Sub

    <Fact>
    Public Sub FillsItsAreaAtEveryResize()
        For Each width As Integer In New Integer() {200, 120}
            ctl.Size = New Size(width, 40)
            Assert.Equal(New Point(0, 0), box.Location)
            Assert.Equal(width, box.Width)
        Next
    End Sub

    <Fact>
    Public Sub ShowsAnAsteriskPerCharacterOfThePasswordSetInCode()
        ctl.Text = "abc"
        Assert.Equal("***", box.Text)
        Assert.Equal("abc", ctl.Text)
        ctl.Text = ""
        Assert.Equal("", box.Text)
        Assert.Equal("", ctl.Text)
    End Sub

    <Fact>
    Public Sub TypingBuildsThePasswordAndBackspaceDropsTheLastCharacter()
        Press("a"c)
        Press("b"c)
        ' Enter and Escape must not change the password, so ctl.Text is still "ab" below.
        Press(ControlChars.Cr)
        Press(ChrW(27))
        Assert.Equal("*", box.Text)
        Assert.Equal(1, box.SelectionStart)
        Assert.Equal("ab", ctl.Text)
        Press(ControlChars.Back)
        Assert.Equal("a", ctl.Text)
        Press(ControlChars.Back)
        ' A backspace on an empty password must leave it empty rather than fail.
        Press(ControlChars.Back)
        Assert.Equal("", ctl.Text)
    End Sub

    <Fact>
    Public Sub LeavingTheBoxOrTheControlMasksTheWholePassword()
        For Each target As Control In New Control() {box, ctl}
            ctl.Text = "ab"
            ' Unmasks one character in the box so the test can check that losing focus masks all
            ' of it again and puts the caret at the end.
            box.Text = "*b"
            Raise(target, "OnLostFocus", EventArgs.Empty)
            Assert.Equal("**", box.Text)
            Assert.Equal(2, box.SelectionStart)
        Next
    End Sub

End Class
