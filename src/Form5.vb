''' <summary>
''' Registration dialog placed relative to a saved position and prefilled with the saved ID. Button1
''' accepts TextBox2 only if it equals the code GetWord.Pass derives from the ID, then saves the ID,
''' the password encrypted with the ID as key, and Permission True. Button2 saves the ID but clears
''' the stored password and permission.
''' </summary>
Public Class Form5
    Private Sub Form5_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Location = New Point(My.Settings.LocationX + 255, My.Settings.LocationY + 152)
        Me.Label6.Text = ""
        Me.Label6.Visible = False
        Me.TextBox1.Text = My.Settings.TextBoxD

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The 5 to 20 range matches the limits Pass checks itself, so Pass's length error texts
        ' cannot be the comparison target here.
        If TextBox1.Text.Length >= 5 And TextBox1.Text.Length <= 20 Then
            Dim GPass As New GetWord
            GPass.ID = Me.TextBox1.Text
            If Me.TextBox2.Text.CompareTo(GPass.Pass()) = 0 Then
                Label6.Visible = True
                Label6.Text = "登録ありがとうございました"
                My.Settings.TextBoxD = TextBox1.Text()
                My.Settings.TextBoxZ = GPass.EncryptString(TextBox2.Text, TextBox1.Text)
                My.Settings.Permission = True
                Me.Close()
            Else
                Me.TextBox2.Text = ""
                Label6.Visible = True
                Label6.Text = "入力のパスワードが違います"
            End If
        Else
            Label6.Visible = True
            Label6.Text = "IDの文字数は5～20文字です"
            Exit Sub
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        My.Settings.TextBoxD = TextBox1.Text
        My.Settings.TextBoxZ = ""
        My.Settings.Permission = False
        Me.Close()
    End Sub

End Class
