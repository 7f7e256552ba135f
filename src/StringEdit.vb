''' <summary>
''' Dialog for editing one string value. The caller sets Value, FontVariant, CurrentString and
''' CharacterAmount before showing it. Load then shows either a fixed-length masked box or, when
''' CharacterAmount is -1, an unlimited text box. OK copies the edited text back into Value and
''' returns DialogResult OK. FontVariant case rules are applied when either box loses focus and
''' again on OK.
''' </summary>
Public Class StringEdit

    Public Value As String = ""
    Public FontVariant As String = ""
    Public CurrentString As String = ""
    Public CharacterAmount As Integer = -1

    Private Sub MaskedTextBox1_Enter(sender As Object, e As EventArgs) Handles MaskedTextBox1.Enter

    End Sub

    Private Sub MaskedTextBox1_GotFocus(sender As Object, e As EventArgs) Handles MaskedTextBox1.GotFocus
        ' Selecting all on focus lets typing replace the existing value instead of appending to
        ' it.
        Me.MaskedTextBox1.Focus()
        Me.MaskedTextBox1.SelectAll()
    End Sub

    Private Sub MaskedTextBox1_LostFocus(sender As Object, e As EventArgs) Handles MaskedTextBox1.LostFocus
        ' Any FontVariant other than UPPER or LOWER leaves the text as typed.
        If FontVariant = "UPPER" Then MaskedTextBox1.Text = MaskedTextBox1.Text.ToUpper Else If FontVariant = "LOWER" Then MaskedTextBox1.Text = MaskedTextBox1.Text.ToLower
    End Sub

    Private Sub txtValueUnlimited_LostFocus(sender As Object, e As EventArgs) Handles txtValueUnlimited.LostFocus
        If FontVariant = "UPPER" Then txtValueUnlimited.Text = txtValueUnlimited.Text.ToUpper Else If FontVariant = "LOWER" Then txtValueUnlimited.Text = txtValueUnlimited.Text.ToLower
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The handlers are called directly so that case conversion happens even if focus never
        ' left the box. Both boxes are converted, but only the one that matches CharacterAmount is
        ' copied into Value.
        MaskedTextBox1_LostFocus(Nothing, Nothing)
        txtValueUnlimited_LostFocus(Nothing, Nothing)
        If CharacterAmount = -1 Then Value = txtValueUnlimited.Text Else Value = MaskedTextBox1.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub StringEdit_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        ' Closing without OK leaves Value as the caller set it.
        If e.KeyCode = Keys.Escape Then Me.Close()
    End Sub

    Private Sub StringEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Focus()

        'set textbox properties
        panNoMask.Location = panMask.Location
        txtValueUnlimited.Text = ""

        MaskedTextBox1.Mask = ""

        ' One C per allowed character: CharacterAmount 8 gives the mask CCCCCCCC. With -1 the loop
        ' does not run and the mask stays empty.
        For i As Integer = 1 To CharacterAmount
            MaskedTextBox1.Mask &= "C"
        Next

        MaskedTextBox1.Text = Value
        txtValueUnlimited.Text = Value

        lblStringName.Text = CurrentString

        If CharacterAmount = -1 Then
            lblFont.Text = ""
        Else
            If FontVariant <> "NORMAL" Then
                lblFont.Text = CharacterAmount & " characters, "
            Else
                lblFont.Text = CharacterAmount & " characters"
            End If
        End If

        If FontVariant = "UPPER" Then
            lblFont.Text &= "UPPER-CASE only"
        ElseIf FontVariant = "LOWER" Then
            lblFont.Text &= "lower-case only"
        End If

        If CharacterAmount = -1 Then
            panMask.Visible = False
            panNoMask.Visible = True
            txtValueUnlimited.Select()
            txtValueUnlimited.Focus()
            txtValueUnlimited.SelectAll()
        Else
            panMask.Visible = True
            panNoMask.Visible = False
            MaskedTextBox1.Select()
            MaskedTextBox1.Focus()
        End If
    End Sub

End Class
