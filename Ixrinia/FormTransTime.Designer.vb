<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormTransTime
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
        Me.components = New System.ComponentModel.Container
        Me.LabelTransducerName = New System.Windows.Forms.Label
        Me.LabelTransducerTimeCaption = New System.Windows.Forms.Label
        Me.LabelTransducerTime = New System.Windows.Forms.Label
        Me.LabelPCTimeCaption = New System.Windows.Forms.Label
        Me.LabelPCTime = New System.Windows.Forms.Label
        Me.LabelSyncStatus = New System.Windows.Forms.Label
        Me.ButtonSynchronize = New System.Windows.Forms.Button
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.TimerClock = New System.Windows.Forms.Timer(Me.components)
        Me.SuspendLayout()
        '
        'LabelTransducerName
        '
        Me.LabelTransducerName.Location = New System.Drawing.Point(12, 9)
        Me.LabelTransducerName.Name = "LabelTransducerName"
        Me.LabelTransducerName.Size = New System.Drawing.Size(276, 20)
        Me.LabelTransducerName.TabIndex = 0
        '
        'LabelTransducerTimeCaption
        '
        Me.LabelTransducerTimeCaption.Location = New System.Drawing.Point(12, 36)
        Me.LabelTransducerTimeCaption.Name = "LabelTransducerTimeCaption"
        Me.LabelTransducerTimeCaption.Size = New System.Drawing.Size(120, 20)
        Me.LabelTransducerTimeCaption.TabIndex = 1
        Me.LabelTransducerTimeCaption.Text = "Transducer Time"
        '
        'LabelTransducerTime
        '
        Me.LabelTransducerTime.Location = New System.Drawing.Point(138, 36)
        Me.LabelTransducerTime.Name = "LabelTransducerTime"
        Me.LabelTransducerTime.Size = New System.Drawing.Size(150, 20)
        Me.LabelTransducerTime.TabIndex = 2
        '
        'LabelPCTimeCaption
        '
        Me.LabelPCTimeCaption.Location = New System.Drawing.Point(12, 60)
        Me.LabelPCTimeCaption.Name = "LabelPCTimeCaption"
        Me.LabelPCTimeCaption.Size = New System.Drawing.Size(120, 20)
        Me.LabelPCTimeCaption.TabIndex = 3
        Me.LabelPCTimeCaption.Text = "PC Time"
        '
        'LabelPCTime
        '
        Me.LabelPCTime.Location = New System.Drawing.Point(138, 60)
        Me.LabelPCTime.Name = "LabelPCTime"
        Me.LabelPCTime.Size = New System.Drawing.Size(150, 20)
        Me.LabelPCTime.TabIndex = 4
        '
        'LabelSyncStatus
        '
        Me.LabelSyncStatus.Location = New System.Drawing.Point(12, 84)
        Me.LabelSyncStatus.Name = "LabelSyncStatus"
        Me.LabelSyncStatus.Size = New System.Drawing.Size(276, 20)
        Me.LabelSyncStatus.TabIndex = 5
        '
        'ButtonSynchronize
        '
        Me.ButtonSynchronize.Location = New System.Drawing.Point(92, 114)
        Me.ButtonSynchronize.Name = "ButtonSynchronize"
        Me.ButtonSynchronize.Size = New System.Drawing.Size(103, 29)
        Me.ButtonSynchronize.TabIndex = 6
        Me.ButtonSynchronize.Text = "Set to PC Time"
        Me.ButtonSynchronize.UseVisualStyleBackColor = True
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(205, 114)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(83, 29)
        Me.ButtonClose.TabIndex = 7
        Me.ButtonClose.Text = "Close"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'TimerClock
        '
        Me.TimerClock.Interval = 1000
        '
        'FormTransTime
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(300, 155)
        Me.Controls.Add(Me.LabelTransducerName)
        Me.Controls.Add(Me.LabelTransducerTimeCaption)
        Me.Controls.Add(Me.LabelTransducerTime)
        Me.Controls.Add(Me.LabelPCTimeCaption)
        Me.Controls.Add(Me.LabelPCTime)
        Me.Controls.Add(Me.LabelSyncStatus)
        Me.Controls.Add(Me.ButtonSynchronize)
        Me.Controls.Add(Me.ButtonClose)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FormTransTime"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Transducer Time"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents LabelTransducerName As System.Windows.Forms.Label
    Friend WithEvents LabelTransducerTimeCaption As System.Windows.Forms.Label
    Friend WithEvents LabelTransducerTime As System.Windows.Forms.Label
    Friend WithEvents LabelPCTimeCaption As System.Windows.Forms.Label
    Friend WithEvents LabelPCTime As System.Windows.Forms.Label
    Friend WithEvents LabelSyncStatus As System.Windows.Forms.Label
    Friend WithEvents ButtonSynchronize As System.Windows.Forms.Button
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
    Friend WithEvents TimerClock As System.Windows.Forms.Timer
End Class
