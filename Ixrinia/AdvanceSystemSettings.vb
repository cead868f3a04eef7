Imports System.IO.Ports

''' <summary>
''' The advanced system settings screen (Tools menu). Save puts the values into the fields that
''' FormMain saves in InitialFormSettings.bin when it closes and reads at the next start; the port
''' and baud rate go to the comm settings that the next discovery starts from.
''' </summary>
Partial Public Class AdvanceSystemSettings

    ''' <summary>
    ''' Baud rates the gages can be set to (see FormMain.ChangeBaudRate).
    ''' </summary>
    Private ReadOnly m_anBaudRates() As Integer = {1200, 2400, 4800, 9600, 14400, 19200, 38400}
    ''' <summary>
    ''' The only command time-outs FormMain accepts from the settings file, in milliseconds.
    ''' </summary>
    Private ReadOnly m_anCommandTimeOuts() As Integer = {2000, 3000}

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        LoadTextFromStringTable()
    End Sub

    Private Sub LoadTextFromStringTable()
        Try
            IxriniaGroupBoxSettings.GroupTitle = LangDef.LoadString("AdvSysMenuTxt")
            ButtonSave.Text = LangDef.LoadString("Save")
            ButtonCancel.Text = LangDef.LoadString("CancelTxt")
            ComboBoxGlobalLevelUnit.Items.AddRange(New String() {LangDef.LoadString("ftH2OTxt"), LangDef.LoadString("psiTxt"), LangDef.LoadString("kPaTxt"), LangDef.LoadString("cmH2OTxt"), LangDef.LoadString("mH2OTxt"), LangDef.LoadString("mmH2OTxt")})
            ComboBoxGlobalTempUnit.Items.AddRange(New String() {LangDef.LoadString("CelsiusTxt"), LangDef.LoadString("FahrenheitTxt")})
            For Each nBaud As Integer In m_anBaudRates
                ComboBoxBaudRate.Items.Add(nBaud.ToString())
            Next
            For Each nTimeOut As Integer In m_anCommandTimeOuts
                ComboBoxCmdTimeOut.Items.Add(nTimeOut.ToString())
            Next
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Sorts port names in place by name and then by the number at their end, so COM2 comes
    ''' before COM10. On this screen (not while FormFwSwUpgrade borrows it, which it marks with
    ''' FormMain.m_FromFWSWToAdvScreen) the sorted ports also fill the port list.
    ''' </summary>
    Public Sub SortByPortNumber(ByVal astrPorts() As String)
        Try
            If astrPorts Is Nothing Then Exit Sub
            Array.Sort(astrPorts, AddressOf ComparePortNames)
            If Not FormMain.m_FromFWSWToAdvScreen Then
                ComboBoxPort.Items.Clear()
                ComboBoxPort.Items.AddRange(astrPorts)
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Shared Function ComparePortNames(ByVal strPort1 As String, ByVal strPort2 As String) As Integer
        Dim nDigits1 As Integer = CountTrailingDigits(strPort1)
        Dim nDigits2 As Integer = CountTrailingDigits(strPort2)
        Dim nResult As Integer = String.Compare(strPort1.Substring(0, strPort1.Length - nDigits1), strPort2.Substring(0, strPort2.Length - nDigits2), StringComparison.OrdinalIgnoreCase)
        If nResult = 0 Then
            Dim lNumber1 As Long = If(nDigits1 > 0, CLng(strPort1.Substring(strPort1.Length - nDigits1)), -1)
            Dim lNumber2 As Long = If(nDigits2 > 0, CLng(strPort2.Substring(strPort2.Length - nDigits2)), -1)
            nResult = lNumber1.CompareTo(lNumber2)
        End If
        Return nResult
    End Function

    Private Shared Function CountTrailingDigits(ByVal strPort As String) As Integer
        Dim nDigits As Integer = 0
        While nDigits < strPort.Length AndAlso nDigits < 18 AndAlso Char.IsDigit(strPort(strPort.Length - 1 - nDigits))
            nDigits += 1
        End While
        Return nDigits
    End Function

    ''' <summary>
    ''' Fills the controls from the settings in force. The port and baud rate shown are those the
    ''' next discovery starts from (the comm settings), or the open port's.
    ''' </summary>
    Private Sub AdvanceSystemSettings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            TextBoxAcqInterval.Text = FormMain.Common.m_strDataAcqInterval
            CheckBoxContAutoDisc.Checked = FormMain.Common.m_bContAutoDisc
            NumericUpDownTransToDiscover.Value = Math.Max(NumericUpDownTransToDiscover.Minimum, Math.Min(NumericUpDownTransToDiscover.Maximum, FormMain.Common.m_nNoTransToAutoDiscover))

            CheckBoxGlobalUnit.Checked = FormMain.Common.m_bGlobalUnitChecked
            ComboBoxGlobalLevelUnit.SelectedIndex = Math.Max(0, ComboBoxGlobalLevelUnit.Items.IndexOf(FormMain.Common.m_strGlobalLevelUnit))
            ComboBoxGlobalTempUnit.SelectedIndex = Math.Max(0, ComboBoxGlobalTempUnit.Items.IndexOf(FormMain.Common.m_strGlobalTempUnit))
            EnableGlobalUnits()

            Dim strPort As String = FormMain.DormeRex1.CurrentPort
            Dim nBaudRate As Integer = FormMain.DormeRex1.CurrentBaudRate
            Try
                ' "port,baud,time-out", as FormMain reads it for the discovery.
                Dim astrComm() As String = CommSettings.ReadSiteCommForEachTransducer().Split(","c)
                If astrComm.Length > 1 Then
                    strPort = astrComm(0)
                    nBaudRate = Convert.ToInt32(astrComm(1))
                End If
            Catch exComm As Exception
                FormMain.LogExceptionInfo(exComm)
            End Try
            If FormMain.bBaudRateCnstant Then nBaudRate = FormMain.iBaudRateConstant

            SortByPortNumber(SerialPort.GetPortNames())
            If strPort <> "" And Not ComboBoxPort.Items.Contains(strPort) Then
                ComboBoxPort.Items.Add(strPort)
            End If
            ComboBoxPort.SelectedItem = strPort
            If ComboBoxPort.SelectedIndex < 0 And ComboBoxPort.Items.Count > 0 Then ComboBoxPort.SelectedIndex = 0
            ComboBoxBaudRate.SelectedIndex = Math.Max(0, Array.IndexOf(m_anBaudRates, nBaudRate))
            CheckBoxConstantBaud.Checked = FormMain.bBaudRateCnstant

            ComboBoxCmdTimeOut.SelectedIndex = Math.Max(0, Array.IndexOf(m_anCommandTimeOuts, FormMain.CmdTimeOut))
            CheckBoxHighSpeed.Checked = FormMain.DormeRex1.bIsHighSpeedDataTransfer
            TextBoxServerPath.Text = FormMain.m_strServerPath
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub EnableGlobalUnits()
        ComboBoxGlobalLevelUnit.Enabled = CheckBoxGlobalUnit.Checked
        ComboBoxGlobalTempUnit.Enabled = CheckBoxGlobalUnit.Checked
    End Sub

    Private Sub CheckBoxGlobalUnit_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxGlobalUnit.CheckedChanged
        EnableGlobalUnits()
    End Sub

    ''' <summary>
    ''' Puts the global level and temperature units on every connected gage, the way the
    ''' engineering-unit screen does (models 285 and 288 keep their level unit).
    ''' </summary>
    Private Sub ApplyGlobalUnits()
        FormMain.m_ConfigTransducerList = New List(Of Common.Transducer)(FormMain.Common.TransducerList.ToArray())
        For nIndex As Integer = 0 To FormMain.m_ConfigTransducerList.Count - 1
            Dim objTransducer As Common.Transducer = FormMain.m_ConfigTransducerList(nIndex)
            If objTransducer.Connected Then
                If objTransducer.TransducerModelNumber <> "285" And objTransducer.TransducerModelNumber <> "288" Then
                    Dim stcPressure As Common.Pressure = objTransducer.Pressure
                    stcPressure.Unit = FormMain.GetPressureUnitCode(FormMain.Common.m_strGlobalLevelUnit)
                    objTransducer.Pressure = stcPressure
                End If
                Dim stcTemperature As Common.Temperature = objTransducer.Temperature
                stcTemperature.Unit = FormMain.GetTemperatureUnitCode(FormMain.Common.m_strGlobalTempUnit)
                objTransducer.Temperature = stcTemperature
                FormMain.m_ConfigTransducerList(nIndex) = objTransducer
            End If
        Next
        FormMain.UpdateConfigParams()
        FormMain.SendMCommandsForLTCData(True, True)
    End Sub

    Private Function IsAnyTransducerConnected() As Boolean
        For nIndex As Integer = 0 To FormMain.Common.TransducerList.Count - 1
            If FormMain.Common.TransducerList(nIndex).Connected Then Return True
        Next
        Return False
    End Function

    ''' <summary>
    ''' Takes the settings into use and returns to the home screen. The acquisition interval must
    ''' be a number of seconds above 0. A new baud rate is also sent to the connected gages (not
    ''' while acquisition runs).
    ''' </summary>
    Private Sub ButtonSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSave.Click
        Try
            Dim dInterval As Double
            If Not Double.TryParse(TextBoxAcqInterval.Text.Trim(), dInterval) OrElse dInterval <= 0 Then
                FormMessage.ShowMessageBox(LangDef.LoadString("EnterValidPeriodTxt"), "", "OK", "Cancel", False, "")
                TextBoxAcqInterval.Focus()
                Exit Sub
            End If
            FormMain.Common.m_strDataAcqInterval = TextBoxAcqInterval.Text.Trim()
            FormMain.DataAcquisitionInterval = CInt(dInterval * 1000)

            FormMain.Common.m_bContAutoDisc = CheckBoxContAutoDisc.Checked
            FormMain.Common.m_nNoTransToAutoDiscover = CInt(NumericUpDownTransToDiscover.Value)

            FormMain.CmdTimeOut = m_anCommandTimeOuts(Math.Max(0, ComboBoxCmdTimeOut.SelectedIndex))
            FormMain.DormeRex1.CommandTimeOut(FormMain.CmdTimeOut = 3000)
            FormMain.DormeRex1.bIsHighSpeedDataTransfer = CheckBoxHighSpeed.Checked
            FormMain.m_strServerPath = TextBoxServerPath.Text.Trim()

            Dim nBaudRate As Integer = m_anBaudRates(Math.Max(0, ComboBoxBaudRate.SelectedIndex))
            FormMain.bBaudRateCnstant = CheckBoxConstantBaud.Checked
            If CheckBoxConstantBaud.Checked Then FormMain.iBaudRateConstant = nBaudRate
            If ComboBoxPort.Text <> "" Then
                CommSettings.WriteCommXML(ComboBoxPort.Text, nBaudRate, FormMain.DormeRex1.AutoDiscTimeOut)
            End If
            Dim bConnected As Boolean = IsAnyTransducerConnected() And Not FormMain.IsAcquisitionRunning
            If bConnected And nBaudRate <> FormMain.DormeRex1.CurrentBaudRate Then
                FormMain.ChangeBaudRate(nBaudRate.ToString())
            End If

            FormMain.Common.m_bGlobalUnitChecked = CheckBoxGlobalUnit.Checked
            FormMain.Common.m_strGlobalLevelUnit = ComboBoxGlobalLevelUnit.Text
            FormMain.Common.m_strGlobalTempUnit = ComboBoxGlobalTempUnit.Text
            If CheckBoxGlobalUnit.Checked And bConnected Then
                FormWait.ShowWaitDialog()
                ApplyGlobalUnits()
                FormWait.CloseWaitDialog()
            End If
            ReturnToHomeScreen()
        Catch ex As Exception
            FormWait.CloseWaitDialog()
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    Private Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click, PictureBoxClose.Click
        ReturnToHomeScreen()
    End Sub

    Private Sub ReturnToHomeScreen()
        Try
            FormMainContainer.ClearContainer()
            FormMain.SetTabViewBackImage(0)
            If FormMain.eScreenType <> FormMain.ScreenType.Graph_Screen Then
                FormMain.eScreenType = FormMain.ScreenType.Home_Screen
                If FormMain.Common.TransducerList.Count > 4 Then
                    FormMain.ButtonListView.Enabled = False
                Else
                    FormMain.ButtonListView.Enabled = True
                End If
            End If
            FormMain.ShowHomeScreen()
            FormMain.ManageViewAndGraphButton()
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Class
