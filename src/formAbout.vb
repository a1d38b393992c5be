Public Class formAbout
    ''' <summary>
    ''' The label and picture handlers below repeat this close, because a click on a child control
    ''' does not raise the form's own Click event.
    ''' </summary>
    Private Sub formAbout_Click(sender As Object, e As System.EventArgs) Handles Me.Click
        Me.Close()
    End Sub
    Private Sub formAbout_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' ProductName and ProductVersion come from the assembly's attributes, so these labels
        ' track the build.
        lblTitle.Text = Application.ProductName
        lblVer.Text = Application.ProductVersion
        lblCopyright.Text = "© Talsarex Talnetec 2009"
        lblTranslationBy.Text = Lang.translationby
    End Sub
    Private Sub link_LinkClicked(sender As Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles link.LinkClicked
        System.Diagnostics.Process.Start("http://www.evranor.com")
    End Sub
    Private Sub lblTitle_Click(sender As System.Object, e As System.EventArgs) Handles lblTitle.Click
        Me.Close()
    End Sub
    Private Sub lblVer_Click(sender As System.Object, e As System.EventArgs) Handles lblVer.Click
        Me.Close()
    End Sub
    Private Sub lblCopyright_Click(sender As System.Object, e As System.EventArgs) Handles lblCopyright.Click
        Me.Close()
    End Sub
    Private Sub PictureBox1_Click(sender As System.Object, e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub
    Private Sub lblTranslationBy_Click(sender As System.Object, e As System.EventArgs) Handles lblTranslationBy.Click
        Me.Close()
    End Sub
End Class
