<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormWait
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PictureBoxWait = New System.Windows.Forms.PictureBox()
        Me.LabelWait = New System.Windows.Forms.Label()
        Me.ProgressBarWait = New System.Windows.Forms.ProgressBar()
        Me.TimerProgress = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBoxWait, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBoxWait
        '
        Me.PictureBoxWait.Image = Global.Ixrinia.My.Resources.Resources.ajax_loader1
        Me.PictureBoxWait.Location = New System.Drawing.Point(14, 14)
        Me.PictureBoxWait.Name = "PictureBoxWait"
        Me.PictureBoxWait.Size = New System.Drawing.Size(32, 32)
        Me.PictureBoxWait.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBoxWait.TabIndex = 0
        Me.PictureBoxWait.TabStop = False
        '
        'LabelWait
        '
        Me.LabelWait.Font = New System.Drawing.Font("Calibri", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelWait.Location = New System.Drawing.Point(56, 14)
        Me.LabelWait.Name = "LabelWait"
        Me.LabelWait.Size = New System.Drawing.Size(150, 32)
        Me.LabelWait.TabIndex = 1
        Me.LabelWait.Text = "Please Wait..."
        Me.LabelWait.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBarWait
        '
        Me.ProgressBarWait.Location = New System.Drawing.Point(14, 54)
        Me.ProgressBarWait.Name = "ProgressBarWait"
        Me.ProgressBarWait.Size = New System.Drawing.Size(192, 14)
        Me.ProgressBarWait.Step = 1
        Me.ProgressBarWait.TabIndex = 2
        Me.ProgressBarWait.Visible = False
        '
        'TimerProgress
        '
        Me.TimerProgress.Interval = 100
        '
        'FormWait
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(220, 80)
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgressBarWait)
        Me.Controls.Add(Me.LabelWait)
        Me.Controls.Add(Me.PictureBoxWait)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "FormWait"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = ""
        Me.TopMost = True
        CType(Me.PictureBoxWait, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBoxWait As System.Windows.Forms.PictureBox
    Friend WithEvents LabelWait As System.Windows.Forms.Label
    Friend WithEvents ProgressBarWait As System.Windows.Forms.ProgressBar
    Friend WithEvents TimerProgress As System.Windows.Forms.Timer
End Class
