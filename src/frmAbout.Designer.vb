<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents lblSupport As System.Windows.Forms.LinkLabel
    Friend WithEvents lblProductPage As System.Windows.Forms.LinkLabel
    Friend WithEvents lblEmail1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblEmail2 As System.Windows.Forms.LinkLabel

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmAbout))
        Me.lblSupport = New System.Windows.Forms.LinkLabel()
        Me.lblProductPage = New System.Windows.Forms.LinkLabel()
        Me.lblEmail1 = New System.Windows.Forms.LinkLabel()
        Me.lblEmail2 = New System.Windows.Forms.LinkLabel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblVersion = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblSupport
        '
        Me.lblSupport.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSupport.Location = New System.Drawing.Point(80, 96)
        Me.lblSupport.Name = "lblSupport"
        Me.lblSupport.Size = New System.Drawing.Size(456, 16)
        Me.lblSupport.TabIndex = 0
        Me.lblSupport.TabStop = True
        Me.lblSupport.Text = "HTTP://www.vendor.example/index.aspx?Contents=Support&Category=1"
        Me.lblSupport.UseMnemonic = False
        '
        'lblProductPage
        '
        Me.lblProductPage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblProductPage.Location = New System.Drawing.Point(80, 64)
        Me.lblProductPage.Name = "lblProductPage"
        Me.lblProductPage.Size = New System.Drawing.Size(408, 16)
        Me.lblProductPage.TabIndex = 1
        Me.lblProductPage.TabStop = True
        Me.lblProductPage.Text = "HTTP://www.vendor.example/index.aspx?Contents=ScriptRunner"
        Me.lblProductPage.UseMnemonic = False
        '
        'lblEmail1
        '
        Me.lblEmail1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEmail1.Location = New System.Drawing.Point(80, 128)
        Me.lblEmail1.Name = "lblEmail1"
        Me.lblEmail1.Size = New System.Drawing.Size(456, 23)
        Me.lblEmail1.TabIndex = 2
        Me.lblEmail1.TabStop = True
        Me.lblEmail1.Text = "HTTP://www.vendor.example/index.aspx?Contents=ContactUs&Subject=ScriptRunner"
        Me.lblEmail1.UseMnemonic = False
        '
        'lblEmail2
        '
        Me.lblEmail2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblEmail2.Location = New System.Drawing.Point(96, 152)
        Me.lblEmail2.Name = "lblEmail2"
        Me.lblEmail2.Size = New System.Drawing.Size(416, 23)
        Me.lblEmail2.TabIndex = 3
        Me.lblEmail2.TabStop = True
        Me.lblEmail2.Text = "mailto:ScriptRunner@vendor.example?Subject=Script Runner"
        Me.lblEmail2.UseMnemonic = False
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(96, 23)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Application Site:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(96, 23)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Support Site:"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 23)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Contact Us:"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(80, 152)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 23)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "or"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(208, 192)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.TabIndex = 8
        Me.btnOk.Text = "OK"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(0, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(96, 23)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Version:"
        '
        'lblVersion
        '
        Me.lblVersion.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblVersion.Location = New System.Drawing.Point(80, 24)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(160, 23)
        Me.lblVersion.TabIndex = 10
        Me.lblVersion.Text = "Label6"
        '
        'frmAbout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(536, 230)
        Me.Controls.Add(Me.lblEmail2)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblEmail1)
        Me.Controls.Add(Me.lblProductPage)
        Me.Controls.Add(Me.lblSupport)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAbout"
        Me.Text = "About Script Runner"
        Me.ResumeLayout(False)

    End Sub

End Class
