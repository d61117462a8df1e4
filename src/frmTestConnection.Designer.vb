<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTestConnection
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTestConnection))
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.btnTestConnection = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pbRightBig = New System.Windows.Forms.PictureBox()
        Me.pbRightMedium = New System.Windows.Forms.PictureBox()
        Me.pbRightSmall = New System.Windows.Forms.PictureBox()
        Me.pbLeftBig = New System.Windows.Forms.PictureBox()
        Me.pbLeftMedium = New System.Windows.Forms.PictureBox()
        Me.pbLeftSmall = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tmrClose = New System.Windows.Forms.Timer(Me.components)
        Me.tmrAnimation = New System.Windows.Forms.Timer(Me.components)
        Me.tmrProgressBar = New System.Windows.Forms.Timer(Me.components)
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        CType(Me.pbRightBig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbRightMedium, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbRightSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLeftBig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLeftMedium, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pbLeftSmall, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStatus.ForeColor = System.Drawing.Color.White
        Me.lblStatus.Location = New System.Drawing.Point(11, 434)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(178, 13)
        Me.lblStatus.TabIndex = 21
        Me.lblStatus.Text = "Status: Not Connected To Wiimote"
        '
        'ProgressBar
        '
        Me.ProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar.Location = New System.Drawing.Point(14, 400)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(328, 23)
        Me.ProgressBar.TabIndex = 13
        '
        'btnTestConnection
        '
        Me.btnTestConnection.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnTestConnection.Location = New System.Drawing.Point(190, 429)
        Me.btnTestConnection.Name = "btnTestConnection"
        Me.btnTestConnection.Size = New System.Drawing.Size(152, 23)
        Me.btnTestConnection.TabIndex = 11
        Me.btnTestConnection.Text = "Test Wiimote Connection"
        Me.btnTestConnection.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(14, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(328, 198)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = resources.GetString("Label1.Text")
        '
        'pbRightBig
        '
        Me.pbRightBig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbRightBig.Image = My.Resources.Resources.RightBig
        Me.pbRightBig.Location = New System.Drawing.Point(140, 216)
        Me.pbRightBig.Name = "pbRightBig"
        Me.pbRightBig.Size = New System.Drawing.Size(37, 178)
        Me.pbRightBig.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbRightBig.TabIndex = 20
        Me.pbRightBig.TabStop = False
        Me.pbRightBig.Visible = False
        '
        'pbRightMedium
        '
        Me.pbRightMedium.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbRightMedium.Image = My.Resources.Resources.RightMedium
        Me.pbRightMedium.Location = New System.Drawing.Point(171, 216)
        Me.pbRightMedium.Name = "pbRightMedium"
        Me.pbRightMedium.Size = New System.Drawing.Size(32, 178)
        Me.pbRightMedium.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbRightMedium.TabIndex = 19
        Me.pbRightMedium.TabStop = False
        Me.pbRightMedium.Visible = False
        '
        'pbRightSmall
        '
        Me.pbRightSmall.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbRightSmall.Image = My.Resources.Resources.RightSmall
        Me.pbRightSmall.Location = New System.Drawing.Point(196, 216)
        Me.pbRightSmall.Name = "pbRightSmall"
        Me.pbRightSmall.Size = New System.Drawing.Size(32, 140)
        Me.pbRightSmall.TabIndex = 18
        Me.pbRightSmall.TabStop = False
        Me.pbRightSmall.Visible = False
        '
        'pbLeftBig
        '
        Me.pbLeftBig.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbLeftBig.Image = My.Resources.Resources.LeftBig
        Me.pbLeftBig.Location = New System.Drawing.Point(112, 216)
        Me.pbLeftBig.Name = "pbLeftBig"
        Me.pbLeftBig.Size = New System.Drawing.Size(32, 178)
        Me.pbLeftBig.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbLeftBig.TabIndex = 17
        Me.pbLeftBig.TabStop = False
        Me.pbLeftBig.Visible = False
        '
        'pbLeftMedium
        '
        Me.pbLeftMedium.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbLeftMedium.Image = My.Resources.Resources.LeftMedium
        Me.pbLeftMedium.Location = New System.Drawing.Point(86, 216)
        Me.pbLeftMedium.Name = "pbLeftMedium"
        Me.pbLeftMedium.Size = New System.Drawing.Size(32, 178)
        Me.pbLeftMedium.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.pbLeftMedium.TabIndex = 16
        Me.pbLeftMedium.TabStop = False
        Me.pbLeftMedium.Visible = False
        '
        'pbLeftSmall
        '
        Me.pbLeftSmall.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pbLeftSmall.Image = My.Resources.Resources.LeftSmall
        Me.pbLeftSmall.Location = New System.Drawing.Point(60, 216)
        Me.pbLeftSmall.Name = "pbLeftSmall"
        Me.pbLeftSmall.Size = New System.Drawing.Size(32, 140)
        Me.pbLeftSmall.TabIndex = 15
        Me.pbLeftSmall.TabStop = False
        Me.pbLeftSmall.Visible = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = My.Resources.Resources.WiimoteBluetoothConnection
        Me.PictureBox1.Location = New System.Drawing.Point(14, 216)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(328, 178)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 14
        Me.PictureBox1.TabStop = False
        '
        'tmrClose
        '
        Me.tmrClose.Interval = 1000
        '
        'tmrAnimation
        '
        Me.tmrAnimation.Interval = 250
        '
        'tmrProgressBar
        '
        Me.tmrProgressBar.Interval = 500
        '
        'frmTestConnection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.SteelBlue
        Me.ClientSize = New System.Drawing.Size(352, 462)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.pbRightBig)
        Me.Controls.Add(Me.pbRightMedium)
        Me.Controls.Add(Me.pbRightSmall)
        Me.Controls.Add(Me.pbLeftBig)
        Me.Controls.Add(Me.pbLeftMedium)
        Me.Controls.Add(Me.pbLeftSmall)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.btnTestConnection)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTestConnection"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Test Wiimote Connection"
        CType(Me.pbRightBig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbRightMedium, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbRightSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLeftBig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLeftMedium, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pbLeftSmall, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents pbRightBig As System.Windows.Forms.PictureBox
    Friend WithEvents pbRightMedium As System.Windows.Forms.PictureBox
    Friend WithEvents pbRightSmall As System.Windows.Forms.PictureBox
    Friend WithEvents pbLeftBig As System.Windows.Forms.PictureBox
    Friend WithEvents pbLeftMedium As System.Windows.Forms.PictureBox
    Friend WithEvents pbLeftSmall As System.Windows.Forms.PictureBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents btnTestConnection As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents tmrClose As System.Windows.Forms.Timer
    Friend WithEvents tmrAnimation As System.Windows.Forms.Timer
    Friend WithEvents tmrProgressBar As System.Windows.Forms.Timer
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
End Class
