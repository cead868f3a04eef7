Option Strict On
Imports System.ComponentModel

Partial Class FormMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents PanelTrans1 As PSIPanel
    Friend WithEvents LabelLegend6 As System.Windows.Forms.Label
    Friend WithEvents PanelTrans16 As PSIPanel
    Friend WithEvents CheckBoxTransducer16 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelLegend16 As System.Windows.Forms.Label
    Friend WithEvents PanelTrans14 As PSIPanel
    Friend WithEvents CheckBoxTransducer14 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelLegend14 As System.Windows.Forms.Label
    Friend WithEvents PanelTrans15 As PSIPanel
    Friend WithEvents CheckBoxTransducer15 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelLegend15 As System.Windows.Forms.Label
    Friend WithEvents PanelTrans13 As PSIPanel
    Friend WithEvents CheckBoxTransducer13 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelLegend13 As System.Windows.Forms.Label
    Friend WithEvents PanelTrans11 As PSIPanel
    Friend WithEvents CheckBoxTransducer11 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelLegend11 As System.Windows.Forms.Label
    Friend WithEvents PanelTrans12 As PSIPanel
    Friend WithEvents LabelLegend12 As System.Windows.Forms.Label
    Friend WithEvents CheckBoxTransducer12 As System.Windows.Forms.CheckBox
    Friend WithEvents PanelTrans10 As PSIPanel
    Friend WithEvents CheckBoxTransducer10 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelLegend10 As System.Windows.Forms.Label
    Friend WithEvents PanelTrans8 As PSIPanel
    Friend WithEvents CheckBoxTransducer8 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelLegend8 As System.Windows.Forms.Label
    Friend WithEvents PanelTrans9 As PSIPanel
    Friend WithEvents CheckBoxTransducer9 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelLegend9 As System.Windows.Forms.Label
    Friend WithEvents PanelTrans7 As PSIPanel
    Friend WithEvents CheckBoxTransducer7 As System.Windows.Forms.CheckBox
    Friend WithEvents LabelLegend7 As System.Windows.Forms.Label
    Friend WithEvents ButtonListView As System.Windows.Forms.Button
    Friend WithEvents CheckBoxAllTransducer As System.Windows.Forms.CheckBox
    Friend WithEvents PanelName As PSIPanel
    Friend WithEvents ButtonMeterView As System.Windows.Forms.Button
    Friend WithEvents PanelTabView As PSIPanel
    Friend WithEvents DataAcqThread As System.ComponentModel.BackgroundWorker
    Friend WithEvents UpdateGUIThread As System.ComponentModel.BackgroundWorker
    Friend WithEvents ContextMenuStripTransInfo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TimerOtherCmd As System.Windows.Forms.Timer
    Friend WithEvents MenuSettings As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
End Class
