<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TransducerInfo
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
        Me.ListViewInfo = New System.Windows.Forms.ListView
        Me.ColumnHeaderItem = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeaderValue = New System.Windows.Forms.ColumnHeader
        Me.ButtonClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'ListViewInfo
        '
        Me.ListViewInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderItem, Me.ColumnHeaderValue})
        Me.ListViewInfo.FullRowSelect = True
        Me.ListViewInfo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewInfo.Items.AddRange(New System.Windows.Forms.ListViewItem() { _
            New System.Windows.Forms.ListViewItem(New String() {"Name", ""}), _
            New System.Windows.Forms.ListViewItem(New String() {"Serial Number", ""}), _
            New System.Windows.Forms.ListViewItem(New String() {"Model", ""}), _
            New System.Windows.Forms.ListViewItem(New String() {"Vendor", ""}), _
            New System.Windows.Forms.ListViewItem(New String() {"Firmware Version", ""}), _
            New System.Windows.Forms.ListViewItem(New String() {"Hardware Version", ""}), _
            New System.Windows.Forms.ListViewItem(New String() {"Address", ""}), _
            New System.Windows.Forms.ListViewItem(New String() {"Calibration Date", ""}), _
            New System.Windows.Forms.ListViewItem(New String() {"Range", ""})})
        Me.ListViewInfo.Location = New System.Drawing.Point(12, 12)
        Me.ListViewInfo.MultiSelect = False
        Me.ListViewInfo.Name = "ListViewInfo"
        Me.ListViewInfo.Size = New System.Drawing.Size(296, 190)
        Me.ListViewInfo.TabIndex = 0
        Me.ListViewInfo.UseCompatibleStateImageBehavior = False
        Me.ListViewInfo.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderItem
        '
        Me.ColumnHeaderItem.Width = 120
        '
        'ColumnHeaderValue
        '
        Me.ColumnHeaderValue.Width = 170
        '
        'ButtonClose
        '
        Me.ButtonClose.Location = New System.Drawing.Point(225, 212)
        Me.ButtonClose.Name = "ButtonClose"
        Me.ButtonClose.Size = New System.Drawing.Size(83, 29)
        Me.ButtonClose.TabIndex = 1
        Me.ButtonClose.Text = "OK"
        Me.ButtonClose.UseVisualStyleBackColor = True
        '
        'TransducerInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightSkyBlue
        Me.CancelButton = Me.ButtonClose
        Me.ClientSize = New System.Drawing.Size(320, 253)
        Me.Controls.Add(Me.ListViewInfo)
        Me.Controls.Add(Me.ButtonClose)
        Me.Font = New System.Drawing.Font("Calibri", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "TransducerInfo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Info"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ListViewInfo As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeaderItem As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderValue As System.Windows.Forms.ColumnHeader
    Friend WithEvents ButtonClose As System.Windows.Forms.Button
End Class
