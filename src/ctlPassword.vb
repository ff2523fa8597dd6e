''' <summary>
''' Stores the typed password in m_sValue while txtPassword, stretched over the whole control, shows
''' one asterisk per stored character. The Text property and the key handler update m_sValue, and
''' the key and focus handlers redraw the mask. Reading Text returns the real characters, not the
''' asterisks.
''' </summary>
Public Class ctlPassword

    Private Const PASSWORDCHAR As String = "*"
    Private m_sValue As String = ""
    Private m_sLastError As String = ""

    Private Sub ctlPassword_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        PlaceControls()
    End Sub

    ''' <summary>
    ''' Aligns controls on control.
    ''' </summary>
    Private Sub PlaceControls()
        txtPassword.Left = 0
        txtPassword.Top = 0
        txtPassword.Width = Me.Width
        txtPassword.Height = Me.Height

    End Sub

    ''' <summary>
    ''' Gets/Sets the password.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Text = m_sValue
        End Get
        Set(ByVal Value As String)
            ' Replaces the stored value and redraws its mask, so "abc" shows as "***".
            txtPassword.Text = ""
            For iPos As Integer = 1 To Value.Length
                txtPassword.Text += PASSWORDCHAR
            Next
            m_sValue = Value
        End Set
    End Property

    ''' <summary>
    ''' Keypress Handler for password.
    ''' </summary>
    Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        'Looking for backspace?
        If e.KeyChar = ControlChars.Back Then
            If m_sValue.Length > 0 Then
                ' Mid is 1-based, so "abc" becomes "ab"; the length check keeps an empty value
                ' from asking Mid for a negative length.
                m_sValue = Mid(m_sValue, 1, m_sValue.Length - 1)
            End If
        ElseIf Not Char.IsControl(e.KeyChar) Then
            ' Masks only the characters already stored, then appends the key: with "ab" stored and
            ' "c" typed, the box becomes "**" and m_sValue "abc".
            txtPassword.Text = ""
            For iPos As Integer = 1 To m_sValue.Length
                txtPassword.Text += PASSWORDCHAR
            Next
            txtPassword.SelectionStart = txtPassword.Text.Length
            m_sValue += e.KeyChar.ToString
        End If
    End Sub

    Private Sub txtPassword_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPassword.LostFocus
        ' Redraws the full mask when the box loses focus, with the caret after the last asterisk.
        txtPassword.Text = ""
        For iPos As Integer = 1 To m_sValue.Length
            txtPassword.Text += PASSWORDCHAR
        Next
        txtPassword.SelectionStart = txtPassword.Text.Length
    End Sub

  
    Private Sub ctlPassword_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LostFocus
        ' Same redraw when the control itself loses focus.
        txtPassword.Text = ""
        For iPos As Integer = 1 To m_sValue.Length
            txtPassword.Text += PASSWORDCHAR
        Next
        txtPassword.SelectionStart = txtPassword.Text.Length
    End Sub

End Class
