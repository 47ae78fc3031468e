Public Class Form2

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub

    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set on load; the box is disabled and read-only, so users cannot edit this text.
        TextBox1.Text = "Sample Tools Studio" & vbCrLf & "info@sampletools.example - http://www.sampletools.example" & vbCrLf & "This software is Freeware, you can find source code on my web site!"
    End Sub
End Class
