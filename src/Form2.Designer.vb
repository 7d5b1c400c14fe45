<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form2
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form2))
        Me.L_CALL = New System.Windows.Forms.Label()
        Me.L_KANTOR = New System.Windows.Forms.Label()
        Me.L_RUNNING_TEXT = New System.Windows.Forms.Label()
        Me.L_LOKET1 = New System.Windows.Forms.Label()
        Me.L_LOKET2 = New System.Windows.Forms.Label()
        Me.L_LOKET3 = New System.Windows.Forms.Label()
        Me.NO_LOK1 = New System.Windows.Forms.Label()
        Me.NO_LOK2 = New System.Windows.Forms.Label()
        Me.NO_LOK3 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.BACK_RUNNING_TEXT = New System.Windows.Forms.Panel()
        Me.L_LOG_LOKET = New System.Windows.Forms.Label()
        Me.L_JAM = New System.Windows.Forms.Label()
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.wmp = New AxWMPLib.AxWindowsMediaPlayer()
        CType(Me.wmp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'L_CALL
        '
        Me.L_CALL.BackColor = System.Drawing.Color.Transparent
        Me.L_CALL.Font = New System.Drawing.Font("Impact", 200.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_CALL.ForeColor = System.Drawing.Color.Yellow
        Me.L_CALL.Location = New System.Drawing.Point(33, 162)
        Me.L_CALL.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.L_CALL.Name = "L_CALL"
        Me.L_CALL.Size = New System.Drawing.Size(369, 178)
        Me.L_CALL.TabIndex = 0
        Me.L_CALL.Text = "Label1"
        Me.L_CALL.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_KANTOR
        '
        Me.L_KANTOR.BackColor = System.Drawing.Color.Transparent
        Me.L_KANTOR.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_KANTOR.ForeColor = System.Drawing.Color.Yellow
        Me.L_KANTOR.Location = New System.Drawing.Point(33, 14)
        Me.L_KANTOR.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.L_KANTOR.Name = "L_KANTOR"
        Me.L_KANTOR.Size = New System.Drawing.Size(627, 132)
        Me.L_KANTOR.TabIndex = 1
        Me.L_KANTOR.Text = "NAMA KANTOR"
        Me.L_KANTOR.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_RUNNING_TEXT
        '
        Me.L_RUNNING_TEXT.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.L_RUNNING_TEXT.AutoSize = True
        Me.L_RUNNING_TEXT.BackColor = System.Drawing.Color.Black
        Me.L_RUNNING_TEXT.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_RUNNING_TEXT.ForeColor = System.Drawing.Color.Yellow
        Me.L_RUNNING_TEXT.Location = New System.Drawing.Point(18, 665)
        Me.L_RUNNING_TEXT.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.L_RUNNING_TEXT.Name = "L_RUNNING_TEXT"
        Me.L_RUNNING_TEXT.Size = New System.Drawing.Size(511, 73)
        Me.L_RUNNING_TEXT.TabIndex = 2
        Me.L_RUNNING_TEXT.Text = "RUNNING TEXT"
        Me.L_RUNNING_TEXT.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'L_LOKET1
        '
        Me.L_LOKET1.BackColor = System.Drawing.Color.Transparent
        Me.L_LOKET1.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_LOKET1.ForeColor = System.Drawing.Color.Yellow
        Me.L_LOKET1.Location = New System.Drawing.Point(33, 358)
        Me.L_LOKET1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.L_LOKET1.Name = "L_LOKET1"
        Me.L_LOKET1.Size = New System.Drawing.Size(255, 112)
        Me.L_LOKET1.TabIndex = 3
        Me.L_LOKET1.Text = "LOKET"
        Me.L_LOKET1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_LOKET2
        '
        Me.L_LOKET2.BackColor = System.Drawing.Color.Transparent
        Me.L_LOKET2.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_LOKET2.ForeColor = System.Drawing.Color.Yellow
        Me.L_LOKET2.Location = New System.Drawing.Point(350, 358)
        Me.L_LOKET2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.L_LOKET2.Name = "L_LOKET2"
        Me.L_LOKET2.Size = New System.Drawing.Size(255, 112)
        Me.L_LOKET2.TabIndex = 4
        Me.L_LOKET2.Text = "LOKET"
        Me.L_LOKET2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'L_LOKET3
        '
        Me.L_LOKET3.BackColor = System.Drawing.Color.Transparent
        Me.L_LOKET3.Font = New System.Drawing.Font("Microsoft Sans Serif", 48.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_LOKET3.ForeColor = System.Drawing.Color.Yellow
        Me.L_LOKET3.Location = New System.Drawing.Point(646, 358)
        Me.L_LOKET3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.L_LOKET3.Name = "L_LOKET3"
        Me.L_LOKET3.Size = New System.Drawing.Size(255, 112)
        Me.L_LOKET3.TabIndex = 5
        Me.L_LOKET3.Text = "LOKET"
        Me.L_LOKET3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NO_LOK1
        '
        Me.NO_LOK1.BackColor = System.Drawing.Color.Transparent
        Me.NO_LOK1.Font = New System.Drawing.Font("Impact", 99.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NO_LOK1.ForeColor = System.Drawing.Color.Yellow
        Me.NO_LOK1.Location = New System.Drawing.Point(33, 471)
        Me.NO_LOK1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NO_LOK1.Name = "NO_LOK1"
        Me.NO_LOK1.Size = New System.Drawing.Size(255, 112)
        Me.NO_LOK1.TabIndex = 6
        Me.NO_LOK1.Text = "NO 1"
        Me.NO_LOK1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NO_LOK2
        '
        Me.NO_LOK2.BackColor = System.Drawing.Color.Transparent
        Me.NO_LOK2.Font = New System.Drawing.Font("Impact", 99.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NO_LOK2.ForeColor = System.Drawing.Color.Yellow
        Me.NO_LOK2.Location = New System.Drawing.Point(350, 471)
        Me.NO_LOK2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NO_LOK2.Name = "NO_LOK2"
        Me.NO_LOK2.Size = New System.Drawing.Size(255, 112)
        Me.NO_LOK2.TabIndex = 7
        Me.NO_LOK2.Text = "NO 2"
        Me.NO_LOK2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'NO_LOK3
        '
        Me.NO_LOK3.BackColor = System.Drawing.Color.Transparent
        Me.NO_LOK3.Font = New System.Drawing.Font("Impact", 99.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NO_LOK3.ForeColor = System.Drawing.Color.Yellow
        Me.NO_LOK3.Location = New System.Drawing.Point(646, 471)
        Me.NO_LOK3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.NO_LOK3.Name = "NO_LOK3"
        Me.NO_LOK3.Size = New System.Drawing.Size(255, 112)
        Me.NO_LOK3.TabIndex = 8
        Me.NO_LOK3.Text = "NO 3"
        Me.NO_LOK3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'Timer2
        '
        Me.Timer2.Enabled = True
        Me.Timer2.Interval = 5
        '
        'BACK_RUNNING_TEXT
        '
        Me.BACK_RUNNING_TEXT.BackColor = System.Drawing.Color.Black
        Me.BACK_RUNNING_TEXT.Location = New System.Drawing.Point(717, 660)
        Me.BACK_RUNNING_TEXT.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.BACK_RUNNING_TEXT.Name = "BACK_RUNNING_TEXT"
        Me.BACK_RUNNING_TEXT.Size = New System.Drawing.Size(142, 98)
        Me.BACK_RUNNING_TEXT.TabIndex = 9
        '
        'L_LOG_LOKET
        '
        Me.L_LOG_LOKET.AutoSize = True
        Me.L_LOG_LOKET.Location = New System.Drawing.Point(990, 334)
        Me.L_LOG_LOKET.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.L_LOG_LOKET.Name = "L_LOG_LOKET"
        Me.L_LOG_LOKET.Size = New System.Drawing.Size(57, 20)
        Me.L_LOG_LOKET.TabIndex = 10
        Me.L_LOG_LOKET.Text = "Label1"
        Me.L_LOG_LOKET.Visible = False
        '
        'L_JAM
        '
        Me.L_JAM.BackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.L_JAM.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.L_JAM.ForeColor = System.Drawing.Color.Yellow
        Me.L_JAM.Location = New System.Drawing.Point(854, 14)
        Me.L_JAM.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.L_JAM.Name = "L_JAM"
        Me.L_JAM.Size = New System.Drawing.Size(278, 126)
        Me.L_JAM.TabIndex = 11
        Me.L_JAM.Text = "Label1"
        Me.L_JAM.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer4
        '
        Me.Timer4.Enabled = True
        Me.Timer4.Interval = 1000
        '
        'wmp
        '
        Me.wmp.Enabled = True
        Me.wmp.Location = New System.Drawing.Point(389, 120)
        Me.wmp.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.wmp.Name = "wmp"
        Me.wmp.OcxState = CType(resources.GetObject("wmp.OcxState"), System.Windows.Forms.AxHost.State)
        Me.wmp.Size = New System.Drawing.Size(174, 91)
        Me.wmp.TabIndex = 12
        '
        'Form2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(1149, 795)
        Me.Controls.Add(Me.wmp)
        Me.Controls.Add(Me.L_JAM)
        Me.Controls.Add(Me.L_LOG_LOKET)
        Me.Controls.Add(Me.BACK_RUNNING_TEXT)
        Me.Controls.Add(Me.NO_LOK3)
        Me.Controls.Add(Me.NO_LOK2)
        Me.Controls.Add(Me.NO_LOK1)
        Me.Controls.Add(Me.L_LOKET3)
        Me.Controls.Add(Me.L_LOKET2)
        Me.Controls.Add(Me.L_LOKET1)
        Me.Controls.Add(Me.L_RUNNING_TEXT)
        Me.Controls.Add(Me.L_KANTOR)
        Me.Controls.Add(Me.L_CALL)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ShowInTaskbar = False
        Me.Name = "Form2"
        Me.Text = "Form2"
        CType(Me.wmp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents L_CALL As System.Windows.Forms.Label
    Friend WithEvents L_KANTOR As System.Windows.Forms.Label
    Friend WithEvents L_RUNNING_TEXT As System.Windows.Forms.Label
    Friend WithEvents L_LOKET1 As System.Windows.Forms.Label
    Friend WithEvents L_LOKET2 As System.Windows.Forms.Label
    Friend WithEvents L_LOKET3 As System.Windows.Forms.Label
    Friend WithEvents NO_LOK1 As System.Windows.Forms.Label
    Friend WithEvents NO_LOK2 As System.Windows.Forms.Label
    Friend WithEvents NO_LOK3 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents BACK_RUNNING_TEXT As System.Windows.Forms.Panel
    Friend WithEvents L_LOG_LOKET As System.Windows.Forms.Label
    Friend WithEvents L_JAM As System.Windows.Forms.Label
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents wmp As AxWMPLib.AxWindowsMediaPlayer
End Class
