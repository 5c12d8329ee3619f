''' <summary>
''' Dialog that copies two numbers typed into text boxes into the public fields Nx and Ny when OK is
''' clicked. Cancel closes it with a Cancel result and leaves both fields unchanged.
''' </summary>
Public Class DialogGrid
    Public Nx As Double
    Public Ny As Double
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' An empty or non-numeric entry leaves Nx at its previous value, and the dialog still
        ' returns OK.
        If TextBoxNx.Text = "" Or Not IsNumeric(TextBoxNx.Text) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else

            ' The text is converted implicitly to Double, so "2.5" gives 2.5.
            Nx = TextBoxNx.Text
        End If
        ' Ny follows the same rule, checked independently of Nx.
        If TextBoxNy.Text = "" Or Not IsNumeric(TextBoxNy.Text) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else

            Ny = TextBoxNy.Text
        End If
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

End Class
