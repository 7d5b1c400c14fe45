<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SERVER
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
        Me.LB_CLIENT = New System.Windows.Forms.ListBox()
        Me.B_AMBIL = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LB_CLIENT
        '
        Me.LB_CLIENT.FormattingEnabled = True
        Me.LB_CLIENT.Location = New System.Drawing.Point(12, 12)
        Me.LB_CLIENT.Name = "LB_CLIENT"
        Me.LB_CLIENT.Size = New System.Drawing.Size(360, 277)
        Me.LB_CLIENT.TabIndex = 0
        '
        'B_AMBIL
        '
        Me.B_AMBIL.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.B_AMBIL.Location = New System.Drawing.Point(12, 300)
        Me.B_AMBIL.Name = "B_AMBIL"
        Me.B_AMBIL.Size = New System.Drawing.Size(360, 49)
        Me.B_AMBIL.TabIndex = 1
        Me.B_AMBIL.Text = "AMBIL ANTRIAN"
        Me.B_AMBIL.UseVisualStyleBackColor = True
        '
        'F_SERVER
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(384, 361)
        Me.Controls.Add(Me.B_AMBIL)
        Me.Controls.Add(Me.LB_CLIENT)
        Me.Name = "F_SERVER"
        Me.Text = "MINI ANTRIAN - SERVER"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LB_CLIENT As System.Windows.Forms.ListBox
    Friend WithEvents B_AMBIL As System.Windows.Forms.Button
End Class
