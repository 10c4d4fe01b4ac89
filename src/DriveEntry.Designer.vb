Partial Class DriveEntry
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents txtDrive As System.Windows.Forms.TextBox
    Friend WithEvents btnSetDrive As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(DriveEntry))
        Me.txtDrive = New System.Windows.Forms.TextBox
        Me.btnSetDrive = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtDrive
        '
        Me.txtDrive.Location = New System.Drawing.Point(117, 32)
        Me.txtDrive.Name = "txtDrive"
        Me.txtDrive.Size = New System.Drawing.Size(48, 20)
        Me.txtDrive.TabIndex = 0
        Me.txtDrive.Text = ""
        Me.txtDrive.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'btnSetDrive
        '
        Me.btnSetDrive.Location = New System.Drawing.Point(104, 64)
        Me.btnSetDrive.Name = "btnSetDrive"
        Me.btnSetDrive.TabIndex = 1
        Me.btnSetDrive.Text = "Set Drive"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(6, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(271, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Type ONLY the capital letter of your local disk below:"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'DriveEntry
        '
        Me.AcceptButton = Me.btnSetDrive
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(282, 96)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnSetDrive)
        Me.Controls.Add(Me.txtDrive)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DriveEntry"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Set Local Disk Drive"
        Me.ResumeLayout(False)

    End Sub

End Class
