Imports System.IO
Imports System.Xml

''' <summary>
''' Remembers the port, baud rate and discovery time-out (seconds) of the last successful
''' discovery in CommSetting.xml next to the executable:
''' &lt;CommSetting&gt;&lt;Port&gt;COM3&lt;/Port&gt;&lt;BaudRate&gt;19200&lt;/BaudRate&gt;&lt;TimeOut&gt;120&lt;/TimeOut&gt;&lt;/CommSetting&gt;
''' The next discovery tries that port and rate first.
''' </summary>
Public Module CommSettings

    Private Function GetCommFilePath() As String
        Return Path.Combine(Application.StartupPath, "CommSetting.xml")
    End Function

    ''' <summary>
    ''' "port,baud,timeout" for DormeRex.DiscoverTransducers, e.g. "COM3,19200,120". Without the
    ''' file, or for a missing or non-numeric value, the first serial port of the machine (COM1
    ''' when there is none), 19200 baud and 120 seconds are used.
    ''' </summary>
    Public Function ReadSiteCommForEachTransducer() As String
        Dim strPort As String = "COM1"
        Dim nBaudRate As Integer = 19200
        Dim nTimeOut As Integer = 120
        Try
            Dim astrPorts() As String = IO.Ports.SerialPort.GetPortNames()
            If astrPorts IsNot Nothing AndAlso astrPorts.Length > 0 Then strPort = astrPorts(0)
            If File.Exists(GetCommFilePath()) Then
                Dim xmlDoc As New XmlDocument()
                xmlDoc.XmlResolver = Nothing
                xmlDoc.Load(GetCommFilePath())
                Dim xmlPort As XmlNode = xmlDoc.SelectSingleNode("/CommSetting/Port")
                Dim xmlBaudRate As XmlNode = xmlDoc.SelectSingleNode("/CommSetting/BaudRate")
                Dim xmlTimeOut As XmlNode = xmlDoc.SelectSingleNode("/CommSetting/TimeOut")
                Dim nValue As Integer
                If xmlPort IsNot Nothing AndAlso xmlPort.InnerText.Trim() <> "" Then strPort = xmlPort.InnerText.Trim()
                If xmlBaudRate IsNot Nothing AndAlso Integer.TryParse(xmlBaudRate.InnerText, nValue) AndAlso nValue > 0 Then nBaudRate = nValue
                If xmlTimeOut IsNot Nothing AndAlso Integer.TryParse(xmlTimeOut.InnerText, nValue) AndAlso nValue > 0 Then nTimeOut = nValue
            End If
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
        Return strPort & "," & nBaudRate.ToString() & "," & nTimeOut.ToString()
    End Function

    ''' <summary>
    ''' Stores the port, baud rate and time-out that found the transducers.
    ''' </summary>
    Public Sub WriteCommXML(ByVal objPort As Object, ByVal objBaudRate As Object, ByVal objTimeOut As Object)
        Try
            Dim objSettings As New XmlWriterSettings()
            objSettings.Indent = True
            Using xmlWriter As XmlWriter = XmlWriter.Create(GetCommFilePath(), objSettings)
                xmlWriter.WriteStartElement("CommSetting")
                xmlWriter.WriteElementString("Port", Convert.ToString(objPort))
                xmlWriter.WriteElementString("BaudRate", Convert.ToString(objBaudRate))
                xmlWriter.WriteElementString("TimeOut", Convert.ToString(objTimeOut))
                xmlWriter.WriteEndElement()
            End Using
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Module
