<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DormeRex
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.BackgroundWorkerRx = New System.ComponentModel.BackgroundWorker
        Me.BackgroundWorkerFW = New System.ComponentModel.BackgroundWorker
        Me.SuspendLayout()
        '
        'BackgroundWorkerRx
        '
        Me.BackgroundWorkerRx.WorkerReportsProgress = True
        Me.BackgroundWorkerRx.WorkerSupportsCancellation = True
        '
        'BackgroundWorkerFW
        '
        Me.BackgroundWorkerFW.WorkerReportsProgress = True
        Me.BackgroundWorkerFW.WorkerSupportsCancellation = True
        '
        'DormeRex
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.Name = "DormeRex"
        Me.Size = New System.Drawing.Size(42, 37)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackgroundWorkerRx As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorkerFW As System.ComponentModel.BackgroundWorker

End Class
