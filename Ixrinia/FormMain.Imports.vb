Option Explicit On
Option Strict On

Imports System.IO.Ports
Imports System.Timers
Imports System.Environment
Imports Microsoft.Win32

Imports Ixrinia.IxriniaTransducer
Imports Ixrinia.Debug
Imports Ixrinia.Properties.Resources
Imports Ixrinia.PowerLineTypes
Imports Ixrinia.ModbusRTU
Imports Ixrinia.Configuration_Tab
Imports Ixrinia.Constants

Imports Mindteck.Utilities.FileOperations

Partial Public Class FormMain
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

End Class
