''' <summary>
''' Shows the application's version in a text box and, on each load, picks one of six images from an
''' image list at random along with a caption for the OK button. The link label opens a web page in
''' the default browser, and the OK button closes the form. The other label, text box and picture
''' handlers do nothing.
''' </summary>
Public Class Dialog1
    ''' <summary>
    ''' Read once when the form object is created, before Load runs, and copied into the version
    ''' text box there.
    ''' </summary>
    Private sVerThis As String = My.Application.Info.Version.ToString

    Public Sub New()
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
    End Sub
    Private Sub Dialog1_Load( _
                ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox_Version.Text = sVerThis
        Dim intRnd As Integer
        ' Rnd() is in [0, 1), so this yields 1 to 8; e.g. Rnd() = 0.99 gives Floor(7.92) + 1 = 8.
        intRnd = CInt(Math.Floor(8 * Rnd())) + 1
        ' Values 1 to 5 each pick image 0 to 4 with the caption "By Azura!". Values 6, 7 and 8 all
        ' fall to the Else branch, so the sixth image with "OK" appears for three of the eight
        ' outcomes. The image list therefore needs at least six images, or the Item lookup fails.
        If intRnd = 1 Then
            PictureBox1.Image = ImageList_Tamanegi.Images.Item(0)
            Button_OK.Text = "By Azura!"
        ElseIf intRnd = 2 Then
            PictureBox1.Image = ImageList_Tamanegi.Images.Item(1)
            Button_OK.Text = "By Azura!"
        ElseIf intRnd = 3 Then
            PictureBox1.Image = ImageList_Tamanegi.Images.Item(2)
            Button_OK.Text = "By Azura!"
        ElseIf intRnd = 4 Then
            PictureBox1.Image = ImageList_Tamanegi.Images.Item(3)
            Button_OK.Text = "By Azura!"
        ElseIf intRnd = 5 Then
            PictureBox1.Image = ImageList_Tamanegi.Images.Item(4)
            Button_OK.Text = "By Azura!"
        Else
            PictureBox1.Image = ImageList_Tamanegi.Images.Item(5)
            Button_OK.Text = "OK"
        End If

    End Sub

    Private Sub LinkLabel_ObJPModWiki_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel_ObJPModWiki.LinkClicked
        ' The same address is also written in the link label's designer text, so the two must be
        ' changed together.
        System.Diagnostics.Process.Start("http://modwiki.example/")
    End Sub

    Private Sub Button_OK_Click( _
                ByVal sender As System.Object, _
                ByVal e As System.EventArgs) Handles Button_OK.Click

        Close()
    End Sub


    Private Sub Label_Author_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_Author.Click

    End Sub

    Private Sub Label_URI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label_URI.Click

    End Sub

    Private Sub TextBox_Version_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Version.TextChanged

    End Sub

    Private Sub TextBox_Author_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox_Author.TextChanged

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub
End Class
