Public Class frmAbout
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each link spans the whole label text and carries that text as LinkData, so changing a
    ''' label's Text also changes where its click goes.
    ''' </summary>
    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Replaces the designer placeholder "Label6".
        lblVersion.Text = Application.ProductVersion

        'Add the links
        lblProductPage.Links.Add(0, Len(lblProductPage.Text), lblProductPage.Text)
        lblSupport.Links.Add(0, Len(lblSupport.Text), lblSupport.Text)
        lblEmail1.Links.Add(0, Len(lblEmail1.Text), lblEmail1.Text)
        lblEmail2.Links.Add(0, Len(lblEmail2.Text), lblEmail2.Text)
    End Sub

    Private Sub lblProductPage_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblProductPage.LinkClicked
        'Run the link using the default Windows URL handler
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString)
    End Sub

    Private Sub lblSupport_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSupport.LinkClicked
        'Run the link using the default Windows URL handler
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString)
    End Sub

    Private Sub lblEmail1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblEmail1.LinkClicked
        'Run the link using the default Windows URL handler
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString)
    End Sub

    ''' <summary>
    ''' Its mailto text opens the default mail program.
    ''' </summary>
    Private Sub lblEmail2_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblEmail2.LinkClicked
        'Run the link using the default Windows URL handler
        System.Diagnostics.Process.Start(e.Link.LinkData.ToString)
    End Sub
End Class
