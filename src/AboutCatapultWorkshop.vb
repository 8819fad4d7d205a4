''' <summary>
''' About window that shows the form's own icon as its picture on load and only hides itself when
''' the button is clicked.
''' </summary>
Public Class AboutCatapultWorkshop
    
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Hide()
    End Sub

    Private Sub AboutCatapultWorkshop_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PictureBox1.Image = Me.Icon.ToBitmap
    End Sub
End Class
