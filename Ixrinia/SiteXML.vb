Imports System.IO
Imports System.Xml

''' <summary>
''' Keeps the site list and the transducer-to-site map next to the executable.
''' Sites.xml: &lt;Sites&gt;&lt;Site&gt; with the children Name, Location, Latitude, Longitude,
''' Height, BackgroundImage, DataFile, TestFile, SavedTest (the SiteInfo fields, in list order).
''' Transducers.xml, as FormSiteTransducer reads it: &lt;Transducers&gt;&lt;Transducer SerialNo="..."&gt;
''' with the children Site (the site name) and Name (the transducer name). The files are written
''' indented; FormSiteTransducer's reader relies on the white space between the two children.
''' </summary>
Public Module SiteXML

    Private ReadOnly m_astrSiteFields() As String = {"Name", "Location", "Latitude", "Longitude", "Height", "BackgroundImage", "DataFile", "TestFile", "SavedTest"}

    Private Function GetSiteFilePath() As String
        Return Path.Combine(Application.StartupPath, "Sites.xml")
    End Function

    Private Function GetTransducerFilePath() As String
        Return Path.Combine(Application.StartupPath, "Transducers.xml")
    End Function

    Private Function CreateXmlWriter(ByVal strFileName As String) As XmlWriter
        Dim objSettings As New XmlWriterSettings()
        objSettings.Indent = True
        Return XmlWriter.Create(strFileName, objSettings)
    End Function

    Private Function LoadXml(ByVal strFileName As String) As XmlDocument
        Dim xmlDoc As New XmlDocument()
        xmlDoc.XmlResolver = Nothing
        xmlDoc.Load(strFileName)
        Return xmlDoc
    End Function

    Private Function GetChildText(ByVal xmlNode As XmlNode, ByVal strName As String) As String
        Dim xmlChild As XmlNode = xmlNode.SelectSingleNode(strName)
        If xmlChild Is Nothing Then Return ""
        Return xmlChild.InnerText
    End Function

    ''' <summary>
    ''' Fills Common.m_astcSiteInfoCollection from Sites.xml; without the file the list is empty.
    ''' </summary>
    Public Sub ReadAllSiteInformation()
        Try
            Common.Common.m_astcSiteInfoCollection.Clear()
            If Not File.Exists(GetSiteFilePath()) Then Exit Sub
            For Each xmlSite As XmlNode In LoadXml(GetSiteFilePath()).SelectNodes("/Sites/Site")
                Dim stcSite As New Common.SiteInfo
                stcSite.m_strName = GetChildText(xmlSite, m_astrSiteFields(0))
                stcSite.m_strLocation = GetChildText(xmlSite, m_astrSiteFields(1))
                stcSite.m_strLatitude = GetChildText(xmlSite, m_astrSiteFields(2))
                stcSite.m_strLongitude = GetChildText(xmlSite, m_astrSiteFields(3))
                stcSite.m_strHeight = GetChildText(xmlSite, m_astrSiteFields(4))
                stcSite.m_strBackgroundImagePath = GetChildText(xmlSite, m_astrSiteFields(5))
                stcSite.m_strDataFilePath = GetChildText(xmlSite, m_astrSiteFields(6))
                stcSite.m_strTestFilePath = GetChildText(xmlSite, m_astrSiteFields(7))
                stcSite.m_strSavedTestFilePath = GetChildText(xmlSite, m_astrSiteFields(8))
                Common.Common.m_astcSiteInfoCollection.Add(stcSite)
            Next
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes Common.m_astcSiteInfoCollection to Sites.xml in list order.
    ''' </summary>
    Public Sub WriteSiteXML()
        Try
            Using xmlWriter As XmlWriter = CreateXmlWriter(GetSiteFilePath())
                xmlWriter.WriteStartElement("Sites")
                For Each stcSite As Common.SiteInfo In Common.Common.m_astcSiteInfoCollection
                    Dim astrValues() As String = {stcSite.m_strName, stcSite.m_strLocation, stcSite.m_strLatitude, stcSite.m_strLongitude, stcSite.m_strHeight, _
                                                  stcSite.m_strBackgroundImagePath, stcSite.m_strDataFilePath, stcSite.m_strTestFilePath, stcSite.m_strSavedTestFilePath}
                    xmlWriter.WriteStartElement("Site")
                    For nField As Integer = 0 To m_astrSiteFields.Length - 1
                        xmlWriter.WriteElementString(m_astrSiteFields(nField), If(astrValues(nField), ""))
                    Next
                    xmlWriter.WriteEndElement()
                Next
                xmlWriter.WriteEndElement()
            End Using
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Transducers.xml as serial number to {site, name}, in file order; empty without the file.
    ''' </summary>
    Private Function ReadTransducerMap() As List(Of KeyValuePair(Of String, String()))
        Dim lstMap As New List(Of KeyValuePair(Of String, String()))
        If Not File.Exists(GetTransducerFilePath()) Then Return lstMap
        For Each xmlTransducer As XmlNode In LoadXml(GetTransducerFilePath()).SelectNodes("/Transducers/Transducer[@SerialNo]")
            lstMap.Add(New KeyValuePair(Of String, String())(xmlTransducer.Attributes("SerialNo").Value, _
                       {GetChildText(xmlTransducer, "Site"), GetChildText(xmlTransducer, "Name")}))
        Next
        Return lstMap
    End Function

    ''' <summary>
    ''' Gives each discovered transducer the site and the name stored for its serial number in
    ''' Transducers.xml. A transducer not in the file keeps its values.
    ''' </summary>
    Public Sub ReadSiteNameForEachTransducer()
        Try
            Dim lstMap As List(Of KeyValuePair(Of String, String())) = ReadTransducerMap()
            For nIndex As Integer = 0 To Common.Common.TransducerList.Count - 1
                Dim objTransducer As Common.Transducer = Common.Common.TransducerList(nIndex)
                Dim strSerialNo As String = objTransducer.TransducerSerialNumber
                Dim nEntry As Integer = lstMap.FindIndex(Function(kvp) kvp.Key = strSerialNo)
                If nEntry < 0 Then Continue For
                objTransducer.SiteName = lstMap(nEntry).Value(0)
                If lstMap(nEntry).Value(1) <> "" Then objTransducer.TransducerName = lstMap(nEntry).Value(1)
                ' Transducer is a structure, so the changed copy is stored back.
                Common.Common.TransducerList(nIndex) = objTransducer
            Next
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the site and name of every listed transducer to Transducers.xml. Entries of
    ''' transducers not connected now are kept, but a site that is no longer in the site list is
    ''' cleared from them.
    ''' </summary>
    Public Sub WriteTransducerXML()
        Try
            Dim lstMap As List(Of KeyValuePair(Of String, String())) = ReadTransducerMap()
            For Each objTransducer As Common.Transducer In Common.Common.TransducerList
                Dim strSerialNo As String = objTransducer.TransducerSerialNumber
                Dim kvpNew As New KeyValuePair(Of String, String())(strSerialNo, {If(objTransducer.SiteName, ""), If(objTransducer.TransducerName, "")})
                Dim nEntry As Integer = lstMap.FindIndex(Function(kvp) kvp.Key = strSerialNo)
                If nEntry < 0 Then
                    lstMap.Add(kvpNew)
                Else
                    lstMap(nEntry) = kvpNew
                End If
            Next
            Using xmlWriter As XmlWriter = CreateXmlWriter(GetTransducerFilePath())
                xmlWriter.WriteStartElement("Transducers")
                For Each kvpEntry As KeyValuePair(Of String, String()) In lstMap
                    Dim strSite As String = kvpEntry.Value(0)
                    If Not Common.Common.m_astcSiteInfoCollection.Exists(Function(stcSite) stcSite.m_strName = strSite) Then strSite = ""
                    xmlWriter.WriteStartElement("Transducer")
                    xmlWriter.WriteAttributeString("SerialNo", kvpEntry.Key)
                    xmlWriter.WriteElementString("Site", strSite)
                    xmlWriter.WriteElementString("Name", kvpEntry.Value(1))
                    xmlWriter.WriteEndElement()
                Next
                xmlWriter.WriteEndElement()
            End Using
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

End Module
