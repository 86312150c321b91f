Partial Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
        Me.txtSource = New System.Windows.Forms.TextBox()
        Me.lstURL = New System.Windows.Forms.ListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lnkCreate = New System.Windows.Forms.LinkLabel()
        Me.lnkClear = New System.Windows.Forms.LinkLabel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkDelete = New System.Windows.Forms.CheckBox()
        Me.lnkOpen = New System.Windows.Forms.LinkLabel()
        Me.Inet = New AxInetCtlsObjects.AxInet()
        Me.tmrLoad = New System.Windows.Forms.Timer(Me.components)
        Me.rbHyperLink = New System.Windows.Forms.RadioButton()
        Me.rbSource = New System.Windows.Forms.RadioButton()
        Me.tmrChooseError = New System.Windows.Forms.Timer(Me.components)
        Me.lblAbout = New System.Windows.Forms.LinkLabel()
        Me.lblAlert = New System.Windows.Forms.Label()
        Me.lblHowTo = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        CType(Me.Inet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'txtSource
        '
        Me.txtSource.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSource.Location = New System.Drawing.Point(16, 192)
        Me.txtSource.Multiline = True
        Me.txtSource.Name = "txtSource"
        Me.txtSource.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtSource.Size = New System.Drawing.Size(448, 80)
        Me.txtSource.TabIndex = 0
        Me.txtSource.Text = ""
        '
        'lstURL
        '
        Me.lstURL.BackColor = System.Drawing.SystemColors.Control
        Me.lstURL.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstURL.ItemHeight = 14
        Me.lstURL.Location = New System.Drawing.Point(16, 24)
        Me.lstURL.Name = "lstURL"
        Me.lstURL.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstURL.Size = New System.Drawing.Size(448, 102)
        Me.lstURL.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 176)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Cut And Paste "
        '
        'lnkCreate
        '
        Me.lnkCreate.Enabled = False
        Me.lnkCreate.Location = New System.Drawing.Point(32, 128)
        Me.lnkCreate.Name = "lnkCreate"
        Me.lnkCreate.Size = New System.Drawing.Size(100, 40)
        Me.lnkCreate.TabIndex = 3
        Me.lnkCreate.TabStop = True
        Me.lnkCreate.Text = "Create HTML code for Target"
        Me.lnkCreate.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lnkClear
        '
        Me.lnkClear.Location = New System.Drawing.Point(248, 136)
        Me.lnkClear.Name = "lnkClear"
        Me.lnkClear.Size = New System.Drawing.Size(40, 16)
        Me.lnkClear.TabIndex = 4
        Me.lnkClear.TabStop = True
        Me.lnkClear.Text = "Clear"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(80, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "Select URL"
        '
        'chkDelete
        '
        Me.chkDelete.AutoCheck = False
        Me.chkDelete.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkDelete.Location = New System.Drawing.Point(288, 280)
        Me.chkDelete.Name = "chkDelete"
        Me.chkDelete.Size = New System.Drawing.Size(192, 16)
        Me.chkDelete.TabIndex = 6
        Me.chkDelete.Text = "Delete HTML File(s) Upon Close"
        '
        'lnkOpen
        '
        Me.lnkOpen.Location = New System.Drawing.Point(144, 128)
        Me.lnkOpen.Name = "lnkOpen"
        Me.lnkOpen.Size = New System.Drawing.Size(88, 40)
        Me.lnkOpen.TabIndex = 7
        Me.lnkOpen.TabStop = True
        Me.lnkOpen.Text = "Open Movie Extensions"
        Me.lnkOpen.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Inet
        '
        Me.Inet.Enabled = True
        Me.Inet.Location = New System.Drawing.Point(440, 192)
        Me.Inet.Name = "Inet"
        Me.Inet.OcxState = CType(resources.GetObject("Inet.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Inet.Size = New System.Drawing.Size(38, 38)
        Me.Inet.TabIndex = 8
        '
        'tmrLoad
        '
        Me.tmrLoad.Enabled = True
        '
        'rbHyperLink
        '
        Me.rbHyperLink.Location = New System.Drawing.Point(112, 176)
        Me.rbHyperLink.Name = "rbHyperLink"
        Me.rbHyperLink.Size = New System.Drawing.Size(80, 16)
        Me.rbHyperLink.TabIndex = 9
        Me.rbHyperLink.Text = "HyperLink"
        Me.rbHyperLink.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'rbSource
        '
        Me.rbSource.Location = New System.Drawing.Point(200, 176)
        Me.rbSource.Name = "rbSource"
        Me.rbSource.Size = New System.Drawing.Size(96, 16)
        Me.rbSource.TabIndex = 10
        Me.rbSource.Text = "Source Code"
        Me.rbSource.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        '
        'tmrChooseError
        '
        Me.tmrChooseError.Interval = 300
        '
        'lblAbout
        '
        Me.lblAbout.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAbout.Location = New System.Drawing.Point(408, 136)
        Me.lblAbout.Name = "lblAbout"
        Me.lblAbout.Size = New System.Drawing.Size(40, 16)
        Me.lblAbout.TabIndex = 11
        Me.lblAbout.TabStop = True
        Me.lblAbout.Text = "About"
        '
        'lblAlert
        '
        Me.lblAlert.BackColor = System.Drawing.Color.Blue
        Me.lblAlert.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAlert.ForeColor = System.Drawing.Color.Yellow
        Me.lblAlert.Location = New System.Drawing.Point(120, 8)
        Me.lblAlert.Name = "lblAlert"
        Me.lblAlert.Size = New System.Drawing.Size(248, 16)
        Me.lblAlert.TabIndex = 12
        Me.lblAlert.Text = "Select URL Link(s) Below"
        Me.lblAlert.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.lblAlert.Visible = False
        '
        'lblHowTo
        '
        Me.lblHowTo.Location = New System.Drawing.Point(312, 136)
        Me.lblHowTo.Name = "lblHowTo"
        Me.lblHowTo.Size = New System.Drawing.Size(72, 16)
        Me.lblHowTo.TabIndex = 13
        Me.lblHowTo.TabStop = True
        Me.lblHowTo.Text = "How To Use"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 280)
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Version 1.0.0"
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.ClientSize = New System.Drawing.Size(480, 302)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label3, Me.lblHowTo, Me.lblAlert, Me.lblAbout, Me.rbSource, Me.rbHyperLink, Me.Inet, Me.lnkOpen, Me.chkDelete, Me.Label2, Me.lnkClear, Me.lnkCreate, Me.Label1, Me.lstURL, Me.txtSource})
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Jalveto's HTML Movie Parser"
        CType(Me.Inet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Inet As AxInetCtlsObjects.AxInet
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSource As System.Windows.Forms.TextBox
    Friend WithEvents lstURL As System.Windows.Forms.ListBox
    Friend WithEvents lnkCreate As System.Windows.Forms.LinkLabel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lnkClear As System.Windows.Forms.LinkLabel
    Friend WithEvents chkDelete As System.Windows.Forms.CheckBox
    Friend WithEvents lnkOpen As System.Windows.Forms.LinkLabel
    Friend WithEvents lblHowTo As System.Windows.Forms.LinkLabel
    Friend WithEvents tmrLoad As System.Windows.Forms.Timer
    Friend WithEvents rbHyperLink As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbSource As System.Windows.Forms.RadioButton
    Friend WithEvents tmrChooseError As System.Windows.Forms.Timer
    Friend WithEvents lblAlert As System.Windows.Forms.Label
    Friend WithEvents lblAbout As System.Windows.Forms.LinkLabel

#End Region

End Class
