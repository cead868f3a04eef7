' Declares the Windows Forms Designer half of the firmware/software upgrade form as a partial
' class, holding its controls as WithEvents fields. Dispose releases the designer's component
' container before handing off to the base form. The class also keeps a private selection flag, a
' public array of labels and a public count of connected transducers.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormFwSwUpgrade
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's Dispose run even if disposing the component container
        ' throws.
        Try
            ' Components are released only on an explicit Dispose(True), not from finalization,
            ' and are skipped when no container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses bind to these controls' events; assigning a different
    ''' control to a field moves those handlers onto it.
    ''' </summary>
    Friend WithEvents IxriniaGroupBoxServerPath As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents IxriniaGroupBoxCheckUpdate As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents LabelNoUpdate As System.Windows.Forms.Label
    Friend WithEvents LabelCheckUpdate As System.Windows.Forms.Label
    Friend WithEvents ButtonCheckUpdate As System.Windows.Forms.Button
    Friend WithEvents PictureBoxClose As System.Windows.Forms.PictureBox
    Friend WithEvents LabelSN5 As System.Windows.Forms.Label
    Friend WithEvents LabelSN6 As System.Windows.Forms.Label
    Friend WithEvents LabelSN4 As System.Windows.Forms.Label
    Friend WithEvents LabelSN2 As System.Windows.Forms.Label
    Friend WithEvents LabelSN3 As System.Windows.Forms.Label
    Friend WithEvents LabelSN1 As System.Windows.Forms.Label
    Friend WithEvents LabelSerialNo As System.Windows.Forms.Label
    Friend WithEvents LabelSN16 As System.Windows.Forms.Label
    Friend WithEvents LabelSN14 As System.Windows.Forms.Label
    Friend WithEvents LabelSN15 As System.Windows.Forms.Label
    Friend WithEvents LabelSN13 As System.Windows.Forms.Label
    Friend WithEvents LabelSN11 As System.Windows.Forms.Label
    Friend WithEvents LabelSN12 As System.Windows.Forms.Label
    Friend WithEvents LabelSN10 As System.Windows.Forms.Label
    Friend WithEvents LabelSN8 As System.Windows.Forms.Label
    Friend WithEvents LabelSN9 As System.Windows.Forms.Label
    Friend WithEvents LabelSN7 As System.Windows.Forms.Label
    Friend WithEvents PictureBoxDownload As System.Windows.Forms.PictureBox
    Friend WithEvents TextBoxFWFile As System.Windows.Forms.TextBox
    Friend WithEvents ButtonBrowse As System.Windows.Forms.Button
    Friend WithEvents ButtonEmergency As System.Windows.Forms.Button
    Friend WithEvents ComboBoxComPort As System.Windows.Forms.ComboBox
    Friend WithEvents LabelComPort As System.Windows.Forms.Label
    Friend WithEvents TextBoxServerPath As System.Windows.Forms.TextBox
    Friend WithEvents LabelServerPth As System.Windows.Forms.Label

    Private bSelectionChange As Boolean

    ''' <summary>
    ''' Declared without a size, so the array stays Nothing until an array is assigned.
    ''' </summary>
    Public m_FirmwareVersion() As Label
    ''' <summary>
    ''' Starts at zero until assigned.
    ''' </summary>
    Public m_nConnectedTransducer As Integer

End Class
