' Designer-side part of the GraphSettings form: it declares the WithEvents controls so handlers
' elsewhere in the partial class can bind with Handles, keeps two private fields, and overrides
' Dispose to release the designer's component container before the base form cleans up.
Imports AxiPlotLibrary
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.ComponentModel


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class GraphSettings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents MindteckTabControl2 As Mindteck.Utilities.UI.Controls.MindteckTabControl
    Friend WithEvents CheckBoxLevelApplyToAllGraph As System.Windows.Forms.CheckBox
    Friend WithEvents PictureBoxClose As System.Windows.Forms.PictureBox
    Friend WithEvents DateTimePickMinScaleTime As System.Windows.Forms.DateTimePicker
    Friend WithEvents DateTimePickMinScaleDate As System.Windows.Forms.DateTimePicker

    Private SettingChanged As Boolean

    Private eMoreButtonPressed As ButtonPressed

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Only explicit disposal releases components, and the container may be Nothing when the
        ' designer created no component needing it.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on every path so the base form always releases its handle and child controls.
        MyBase.Dispose(disposing)
    End Sub

End Class
