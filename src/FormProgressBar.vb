''' <summary>
''' On load, the form centres itself over the main form, offsetting by half the width and height
''' difference using integer division; Button1 closes it.
''' </summary>
Public Class FormProgressBar
    Private Sub ProgressBar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(My.Forms.main.Location.X + (My.Forms.main.Width - Me.Width) \ 2, My.Forms.main.Location.Y + (My.Forms.main.Height - Me.Height) \ 2)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        Me.Close()
    End Sub
End Class
