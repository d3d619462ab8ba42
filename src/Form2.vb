''' <summary>
''' Shows the TextFile1 resource in a rich text box, picking the original text or a Simplified
''' Chinese conversion from Form1.isTW at load; two buttons then switch the text and title between
''' scripts, another closes the form, and the link label opens a web address.
''' </summary>
Public Class Form2

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("http://bbs.52miji.com/?fromuid=000000")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Me.Close()
    End Sub

    Private Sub Form2_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' When isTW is set, the resource text is shown unconverted.
        If Form1.isTW Then
            RichTextBox1.Text = CStr(My.Resources.ResourceManager.GetObject("TextFile1"))
        Else
            RichTextBox1.Text = StrConv(CStr(My.Resources.ResourceManager.GetObject("TextFile1")), VbStrConv.SimplifiedChinese, 2052)
            Me.Text = StrConv(Me.Text, VbStrConv.SimplifiedChinese, 2052)
        End If

    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        RichTextBox1.Text = CStr(My.Resources.ResourceManager.GetObject("TextFile1"))
        ' Converts the title rather than reloading it, because Load or Button7 may have already
        ' simplified it.
        Me.Text = StrConv(Me.Text, VbStrConv.TraditionalChinese, 2052)
    End Sub

    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        ' Always converts from the resource, not from the displayed text.
        RichTextBox1.Text = StrConv(CStr(My.Resources.ResourceManager.GetObject("TextFile1")), VbStrConv.SimplifiedChinese, 2052)
        Me.Text = StrConv(Me.Text, VbStrConv.SimplifiedChinese, 2052)
    End Sub
End Class
