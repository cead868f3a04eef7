''' <summary>
''' Index of a curve's entry in GraphPlot.GraphPropertyList, which holds pressure, temperature and
''' conductivity in that order.
''' </summary>
Public Enum GraphCurveType As Integer
    Pressure = 0
    Temperature = 1
    Conductivity = 2
End Enum

''' <summary>
''' Index of a tab image for FormMain.SetTabViewBackImage (0 home, 1 data, 2 tools, 3 favorites,
''' 4 help). The test status screen belongs to the data tab.
''' </summary>
Public Enum TabView As Integer
    StatusTab = 1
End Enum

Namespace PSI.Enums
    ''' <summary>
    ''' Model numbers as the part-number reply gives them (Transducer.ModelNumber).
    ''' </summary>
    Public Enum ModelNumber As UInteger
        PXR285 = 285
        PXR288 = 288
    End Enum
End Namespace
