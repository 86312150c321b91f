Partial Class frmHowTo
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
        Me.lblSteps = New System.Windows.Forms.Label()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSteps
        '
        Me.lblSteps.Location = New System.Drawing.Point(16, 16)
        Me.lblSteps.Name = "lblSteps"
        Me.lblSteps.Size = New System.Drawing.Size(400, 216)
        Me.lblSteps.TabIndex = 0
        Me.lblSteps.Text = "1. Paste a page's HTML source, or a hyperlink to a page, into the box at the bottom. Source that starts with <!--, <HTML> or <!DOCTYPE, or ends with </HTML>, is read as Source Code; text that starts with HTTP is fetched as a HyperLink. For other text choose HyperLink or Source Code yourself." & vbNewLine & _
            "2. Every http:// link that ends in one of your movie extensions is listed under Select URL, grouped by extension." & vbNewLine & _
            "3. Select one or more links (Ctrl or Shift to pick several) and click Create HTML code for Target: a page that embeds them opens in your browser." & vbNewLine & _
            "4. Open Movie Extensions to add, remove or restore the extensions that count as movies." & vbNewLine & _
            "5. Check Delete HTML File(s) Upon Close to delete the written pages when the program closes." & vbNewLine & _
            "6. Clear empties the list and the box."
        '
        'btnOK
        '
        Me.btnOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btnOK.Location = New System.Drawing.Point(176, 240)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(80, 24)
        Me.btnOK.TabIndex = 1
        Me.btnOK.Text = "OK"
        '
        'frmHowTo
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 14)
        Me.CancelButton = Me.btnOK
        Me.ClientSize = New System.Drawing.Size(432, 276)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.btnOK, Me.lblSteps})
        Me.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHowTo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "How To Use"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblSteps As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button

#End Region

End Class
