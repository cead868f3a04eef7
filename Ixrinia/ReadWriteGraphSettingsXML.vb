Imports System.IO
Imports System.Xml
Imports System.Globalization
Imports System.Reflection

''' <summary>
''' Reads and writes the graph settings (GraphSettings.xml next to the executable) and saved test
''' setups (TestSetup_&lt;name&gt;.xml in the Configure Test folder).
''' GraphSettings.xml holds FormMain.Graph's settings:
''' &lt;GraphSettings&gt;
'''   &lt;XAxis Title MinScale Span GridLineVisible ScaleType /&gt;
'''   &lt;Graph Curve="Pressure|Temperature|Conductivity"&gt; (three, in GraphCurveType order)
'''     &lt;YAxis Title MinScale Span GridLineVisible ScaleType /&gt;
'''     &lt;Background GradientEnabled BackgroundColor BackgroundStartColor BackgroundEndColor GradientDirection /&gt;
'''     &lt;Trace MarkerStyle MarkerSize LineStyle LineWidth /&gt;
'''   &lt;/Graph&gt;
'''   &lt;Transducer Index LineStyle MarkerStyle Color /&gt; (sixteen)
''' &lt;/GraphSettings&gt;
''' Numbers use the invariant culture, enumerations their numbers, and colours are ARGB values
''' (the transducer colours are turned to and from the plot's RGB values with GraphPlot's
''' converters). A test setup is &lt;TestSetup&gt; with one element per AutoLogTestParam field,
''' named like the field.
''' </summary>
Public Class ReadWriteGraphSettingsXML

    Private Const GRAPH_COUNT As Integer = 3
    Private Const TRANSDUCER_COUNT As Integer = 16

    ''' <summary>
    ''' Invariant text; a Double is written so that it reads back to the same value.
    ''' </summary>
    Private Shared Function ToText(ByVal objValue As Object) As String
        If TypeOf objValue Is Double Then Return CDbl(objValue).ToString("R", CultureInfo.InvariantCulture)
        Return Convert.ToString(objValue, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' Loads through a FileStream, so the callers' "\" paths also open under Mono's IO mapping.
    ''' </summary>
    Private Shared Function LoadXml(ByVal strFileName As String) As XmlDocument
        Dim xmlDoc As New XmlDocument()
        xmlDoc.XmlResolver = Nothing
        Using fsXml As New FileStream(strFileName, FileMode.Open, FileAccess.Read)
            xmlDoc.Load(fsXml)
        End Using
        Return xmlDoc
    End Function

    Private Shared Function GetAttribute(ByVal xmlNode As XmlNode, ByVal strName As String, ByVal strDefault As String) As String
        If xmlNode Is Nothing OrElse xmlNode.Attributes(strName) Is Nothing Then Return strDefault
        Return xmlNode.Attributes(strName).Value
    End Function

    Private Shared Function GetNumber(ByVal xmlNode As XmlNode, ByVal strName As String, ByVal dDefault As Double) As Double
        Dim dValue As Double
        If Double.TryParse(GetAttribute(xmlNode, strName, ""), NumberStyles.Float, CultureInfo.InvariantCulture, dValue) Then Return dValue
        Return dDefault
    End Function

    Private Shared Function GetBoolean(ByVal xmlNode As XmlNode, ByVal strName As String, ByVal bDefault As Boolean) As Boolean
        Dim bValue As Boolean
        If Boolean.TryParse(GetAttribute(xmlNode, strName, ""), bValue) Then Return bValue
        Return bDefault
    End Function

    Private Shared Function GetColor(ByVal xmlNode As XmlNode, ByVal strName As String, ByVal clrDefault As Color) As Color
        Return Color.FromArgb(CInt(GetNumber(xmlNode, strName, clrDefault.ToArgb())))
    End Function

    Private Shared Sub WriteAxis(ByVal xmlWriter As XmlWriter, ByVal strElement As String, ByVal stcAxis As Common.Axis)
        xmlWriter.WriteStartElement(strElement)
        xmlWriter.WriteAttributeString("Title", If(stcAxis.Title, ""))
        xmlWriter.WriteAttributeString("MinScale", ToText(stcAxis.MinScale))
        xmlWriter.WriteAttributeString("Span", ToText(stcAxis.Span))
        xmlWriter.WriteAttributeString("GridLineVisible", ToText(stcAxis.GridLineVisible))
        xmlWriter.WriteAttributeString("ScaleType", ToText(CInt(stcAxis.ScaleType)))
        xmlWriter.WriteEndElement()
    End Sub

    Private Shared Function ReadAxis(ByVal xmlNode As XmlNode, ByVal stcAxis As Common.Axis) As Common.Axis
        stcAxis.Title = GetAttribute(xmlNode, "Title", stcAxis.Title)
        stcAxis.MinScale = GetNumber(xmlNode, "MinScale", stcAxis.MinScale)
        stcAxis.Span = GetNumber(xmlNode, "Span", stcAxis.Span)
        stcAxis.GridLineVisible = GetBoolean(xmlNode, "GridLineVisible", stcAxis.GridLineVisible)
        stcAxis.ScaleType = CInt(GetNumber(xmlNode, "ScaleType", stcAxis.ScaleType))
        Return stcAxis
    End Function

    ''' <summary>
    ''' The settings used where GraphSettings.xml is missing or lacks a value: linear axes with
    ''' grid lines, a white background, solid lines with markers of size 3, and sixteen distinct
    ''' transducer colours.
    ''' </summary>
    Private Shared Sub SetDefaultGraphSettings(ByVal objGraph As GraphPlot)
        objGraph.Xaxis.Title = "Time"
        objGraph.Xaxis.MinScale = Date.Today.ToOADate()
        ' In acquisition intervals (GraphPlot.SetGraphProperty).
        objGraph.Xaxis.Span = 100
        objGraph.Xaxis.GridLineVisible = True
        objGraph.Xaxis.ScaleType = 0

        Dim astrTitles() As String = {LangDef.LoadString("LevelTxt"), LangDef.LoadString("TemperatureTxt"), LangDef.LoadString("ConductivityTxt")}
        Dim adSpans() As Double = {100, 50, 100}
        If objGraph.GraphPropertyList Is Nothing Then objGraph.GraphPropertyList = New List(Of Common.GraphProperty)
        objGraph.GraphPropertyList.Clear()
        For nGraph As Integer = 0 To GRAPH_COUNT - 1
            Dim stcProperty As New Common.GraphProperty
            stcProperty.YAxis.Title = astrTitles(nGraph)
            stcProperty.YAxis.MinScale = 0
            stcProperty.YAxis.Span = adSpans(nGraph)
            stcProperty.YAxis.GridLineVisible = True
            stcProperty.Background.GradientEnabled = False
            stcProperty.Background.BackgroundColor = Color.White
            stcProperty.Background.BackgroundStartColor = Color.White
            stcProperty.Background.BackgroundEndColor = Color.LightSteelBlue
            stcProperty.MarkerSize = 3
            stcProperty.TraceLineWidth = 1
            objGraph.GraphPropertyList.Add(stcProperty)
        Next

        Dim anColors() As Integer = {RGB(0, 0, 255), RGB(255, 0, 0), RGB(0, 128, 0), RGB(255, 128, 0), RGB(128, 0, 128), RGB(0, 128, 128), RGB(128, 64, 0), RGB(255, 0, 255), _
                                     RGB(0, 0, 128), RGB(128, 0, 0), RGB(0, 192, 0), RGB(192, 160, 0), RGB(70, 130, 180), RGB(199, 21, 133), RGB(85, 107, 47), RGB(0, 0, 0)}
        ReDim objGraph.TransducerProperty(TRANSDUCER_COUNT - 1)
        For nTransducer As Integer = 0 To TRANSDUCER_COUNT - 1
            objGraph.TransducerProperty(nTransducer).Color = CUInt(anColors(nTransducer))
        Next
    End Sub

    ''' <summary>
    ''' Fills FormMain.Graph's X axis, its three graph properties and its sixteen transducer
    ''' styles from strFileName. Values the file does not hold keep their defaults, so the graph
    ''' always gets all three properties.
    ''' </summary>
    Public Sub ReadGraphSettingsFromXML(ByVal strFileName As String)
        Dim objGraph As GraphPlot = FormMain.Graph
        SetDefaultGraphSettings(objGraph)
        If Not File.Exists(strFileName) Then Exit Sub
        Dim xmlDoc As XmlDocument = LoadXml(strFileName)

        objGraph.Xaxis = ReadAxis(xmlDoc.SelectSingleNode("/GraphSettings/XAxis"), objGraph.Xaxis)
        For nGraph As Integer = 0 To GRAPH_COUNT - 1
            Dim xmlGraph As XmlNode = xmlDoc.SelectSingleNode("/GraphSettings/Graph[@Curve='" & CType(nGraph, GraphCurveType).ToString() & "']")
            If xmlGraph Is Nothing Then Continue For
            Dim stcProperty As Common.GraphProperty = objGraph.GraphPropertyList(nGraph)
            stcProperty.YAxis = ReadAxis(xmlGraph.SelectSingleNode("YAxis"), stcProperty.YAxis)
            Dim xmlBackground As XmlNode = xmlGraph.SelectSingleNode("Background")
            stcProperty.Background.GradientEnabled = GetBoolean(xmlBackground, "GradientEnabled", stcProperty.Background.GradientEnabled)
            stcProperty.Background.BackgroundColor = GetColor(xmlBackground, "BackgroundColor", stcProperty.Background.BackgroundColor)
            stcProperty.Background.BackgroundStartColor = GetColor(xmlBackground, "BackgroundStartColor", stcProperty.Background.BackgroundStartColor)
            stcProperty.Background.BackgroundEndColor = GetColor(xmlBackground, "BackgroundEndColor", stcProperty.Background.BackgroundEndColor)
            stcProperty.Background.GradientDirection = CInt(GetNumber(xmlBackground, "GradientDirection", stcProperty.Background.GradientDirection))
            Dim xmlTrace As XmlNode = xmlGraph.SelectSingleNode("Trace")
            stcProperty.MarkerStyle = CInt(GetNumber(xmlTrace, "MarkerStyle", stcProperty.MarkerStyle))
            stcProperty.MarkerSize = CInt(GetNumber(xmlTrace, "MarkerSize", stcProperty.MarkerSize))
            stcProperty.TraceLineStyle = CInt(GetNumber(xmlTrace, "LineStyle", stcProperty.TraceLineStyle))
            stcProperty.TraceLineWidth = CInt(GetNumber(xmlTrace, "LineWidth", stcProperty.TraceLineWidth))
            objGraph.GraphPropertyList(nGraph) = stcProperty
        Next

        For Each xmlTransducer As XmlNode In xmlDoc.SelectNodes("/GraphSettings/Transducer")
            Dim nIndex As Integer = CInt(GetNumber(xmlTransducer, "Index", -1))
            If nIndex < 0 OrElse nIndex >= TRANSDUCER_COUNT Then Continue For
            objGraph.TransducerProperty(nIndex).LineStyle = CInt(GetNumber(xmlTransducer, "LineStyle", objGraph.TransducerProperty(nIndex).LineStyle))
            objGraph.TransducerProperty(nIndex).MarkerStyle = CInt(GetNumber(xmlTransducer, "MarkerStyle", objGraph.TransducerProperty(nIndex).MarkerStyle))
            If xmlTransducer.Attributes("Color") IsNot Nothing Then
                objGraph.TransducerProperty(nIndex).Color = CUInt(objGraph.RGBColorFromArgbColor(CLng(GetNumber(xmlTransducer, "Color", 0))))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes FormMain.Graph's X axis, graph properties and transducer styles to strFileName.
    ''' </summary>
    Public Sub WriteGraphSettingsToXML(ByVal strFileName As String)
        Dim objGraph As GraphPlot = FormMain.Graph
        Dim objSettings As New XmlWriterSettings()
        objSettings.Indent = True
        Using xmlWriter As XmlWriter = XmlWriter.Create(strFileName, objSettings)
            xmlWriter.WriteStartElement("GraphSettings")
            WriteAxis(xmlWriter, "XAxis", objGraph.Xaxis)
            For nGraph As Integer = 0 To Math.Min(GRAPH_COUNT, objGraph.GraphPropertyList.Count) - 1
                Dim stcProperty As Common.GraphProperty = objGraph.GraphPropertyList(nGraph)
                xmlWriter.WriteStartElement("Graph")
                xmlWriter.WriteAttributeString("Curve", CType(nGraph, GraphCurveType).ToString())
                WriteAxis(xmlWriter, "YAxis", stcProperty.YAxis)
                xmlWriter.WriteStartElement("Background")
                xmlWriter.WriteAttributeString("GradientEnabled", ToText(stcProperty.Background.GradientEnabled))
                xmlWriter.WriteAttributeString("BackgroundColor", ToText(stcProperty.Background.BackgroundColor.ToArgb()))
                xmlWriter.WriteAttributeString("BackgroundStartColor", ToText(stcProperty.Background.BackgroundStartColor.ToArgb()))
                xmlWriter.WriteAttributeString("BackgroundEndColor", ToText(stcProperty.Background.BackgroundEndColor.ToArgb()))
                xmlWriter.WriteAttributeString("GradientDirection", ToText(CInt(stcProperty.Background.GradientDirection)))
                xmlWriter.WriteEndElement()
                xmlWriter.WriteStartElement("Trace")
                xmlWriter.WriteAttributeString("MarkerStyle", ToText(CInt(stcProperty.MarkerStyle)))
                xmlWriter.WriteAttributeString("MarkerSize", ToText(stcProperty.MarkerSize))
                xmlWriter.WriteAttributeString("LineStyle", ToText(CInt(stcProperty.TraceLineStyle)))
                xmlWriter.WriteAttributeString("LineWidth", ToText(stcProperty.TraceLineWidth))
                xmlWriter.WriteEndElement()
                xmlWriter.WriteEndElement()
            Next
            For nIndex As Integer = 0 To Math.Min(TRANSDUCER_COUNT, objGraph.TransducerProperty.Length) - 1
                xmlWriter.WriteStartElement("Transducer")
                xmlWriter.WriteAttributeString("Index", ToText(nIndex))
                xmlWriter.WriteAttributeString("LineStyle", ToText(CInt(objGraph.TransducerProperty(nIndex).LineStyle)))
                xmlWriter.WriteAttributeString("MarkerStyle", ToText(CInt(objGraph.TransducerProperty(nIndex).MarkerStyle)))
                xmlWriter.WriteAttributeString("Color", ToText(objGraph.SystemColorFromRGBColor(objGraph.TransducerProperty(nIndex).Color).ToArgb()))
                xmlWriter.WriteEndElement()
            Next
            xmlWriter.WriteEndElement()
        End Using
    End Sub

    ''' <summary>
    ''' Writes Common.AutoLogParam to strFileName, one element per field with invariant text.
    ''' </summary>
    Public Sub WriteAutoLogSettingsToXML(ByVal strFileName As String)
        Dim objParam As Object = Common.Common.AutoLogParam
        Dim objSettings As New XmlWriterSettings()
        objSettings.Indent = True
        Using xmlWriter As XmlWriter = XmlWriter.Create(strFileName, objSettings)
            xmlWriter.WriteStartElement("TestSetup")
            For Each objField As FieldInfo In GetType(Common.AutoLogTestParam).GetFields(BindingFlags.Public Or BindingFlags.Instance)
                xmlWriter.WriteElementString(objField.Name, ToText(objField.GetValue(objParam)))
            Next
            xmlWriter.WriteEndElement()
        End Using
    End Sub

    ''' <summary>
    ''' Sets the fields of Common.AutoLogParam that strFileName holds; fields it lacks keep their
    ''' values.
    ''' </summary>
    Public Sub ReadTestSettingsFromXML(ByVal strFileName As String)
        Dim xmlDoc As XmlDocument = LoadXml(strFileName)
        ' The structure is boxed so that the fields can be set on it, then stored back. The box is
        ' held As ValueType: VB copies a boxed structure passed on from an Object variable.
        Dim objParam As ValueType = Common.Common.AutoLogParam
        For Each objField As FieldInfo In GetType(Common.AutoLogTestParam).GetFields(BindingFlags.Public Or BindingFlags.Instance)
            Dim xmlField As XmlNode = xmlDoc.SelectSingleNode("/TestSetup/" & objField.Name)
            If xmlField Is Nothing Then Continue For
            If objField.FieldType.IsEnum Then
                objField.SetValue(objParam, [Enum].Parse(objField.FieldType, xmlField.InnerText))
            Else
                objField.SetValue(objParam, Convert.ChangeType(xmlField.InnerText, objField.FieldType, CultureInfo.InvariantCulture))
            End If
        Next
        Common.Common.AutoLogParam = CType(objParam, Common.AutoLogTestParam)
    End Sub

End Class
