Imports Ixrinia_CustomGroupBox.ProcessDataControl


Partial Class TestSetupWizard
    Inherits System.Windows.Forms.Form

 
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents IxriniaGroupBoxTestWizard As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents IxriniaGroupBoxSettings As Ixrinia_CustomGroupBox.Controls.IxriniaGroupBox
    Friend WithEvents ComboBoxTestCode As System.Windows.Forms.ComboBox
  
    Friend WithEvents GroupBoxScanParameters As PSIGroupBox
    Friend WithEvents LabelScanType As System.Windows.Forms.Label
    Friend WithEvents LabelDelta As System.Windows.Forms.Label
    Friend WithEvents MaskedTextBoxPeriod As System.Windows.Forms.MaskedTextBox
    Friend WithEvents TextBoxDelta As System.Windows.Forms.TextBox
    Friend WithEvents LabelAverageCount As System.Windows.Forms.Label
    Friend WithEvents LabelPeriodScan As System.Windows.Forms.Label
    Friend WithEvents LabelDefaultScan As System.Windows.Forms.Label
    Friend WithEvents TextBoxAverageCount As System.Windows.Forms.TextBox
    Friend WithEvents ComboBoxScanType As System.Windows.Forms.ComboBox
    Friend WithEvents LabelEvent As System.Windows.Forms.Label
    Friend WithEvents RadioButtonTemperature As System.Windows.Forms.RadioButton
    Friend WithEvents TextBoxDefaultScan As System.Windows.Forms.TextBox
    Friend WithEvents RadioButtonLevel As System.Windows.Forms.RadioButton
 
    Friend WithEvents GroupBoxApplyTo As PSIGroupBox
    Friend WithEvents PanelName As PSIPanel
    Friend WithEvents CheckBoxAllTransducer As System.Windows.Forms.CheckBox
    Friend WithEvents PanelMainScroll As PSIPanel
    Friend WithEvents PanelMain As PSIPanel
    Friend WithEvents PanelTrans16 As PSIPanel

    Friend WithEvents CheckBoxTransducer16 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans14 As PSIPanel

    Friend WithEvents CheckBoxTransducer14 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans15 As PSIPanel

    Friend WithEvents CheckBoxTransducer15 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans13 As PSIPanel

    Friend WithEvents CheckBoxTransducer13 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans11 As PSIPanel

    Friend WithEvents CheckBoxTransducer11 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans12 As PSIPanel

    Friend WithEvents CheckBoxTransducer12 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans10 As PSIPanel

    Friend WithEvents CheckBoxTransducer10 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans8 As PSIPanel

    Friend WithEvents CheckBoxTransducer8 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans9 As PSIPanel

    Friend WithEvents CheckBoxTransducer9 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans7 As PSIPanel

    Friend WithEvents CheckBoxTransducer7 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans5 As PSIPanel

    Friend WithEvents CheckBoxTransducer5 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans6 As PSIPanel

    Friend WithEvents CheckBoxTransducer6 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans4 As PSIPanel

    Friend WithEvents CheckBoxTransducer4 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans2 As PSIPanel

    Friend WithEvents CheckBoxTransducer2 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans3 As PSIPanel

    Friend WithEvents CheckBoxTransducer3 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans1 As PSIPanel

End Class
