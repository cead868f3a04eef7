''' <summary>
''' Unit selection window. FormMain keeps one as m_InstanceUnit beside m_strSelectedPressureUnit
''' and m_strSelectedTemperatureUnit.
''' </summary>
Public Class FormSelectUnit

End Class
