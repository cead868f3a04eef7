''' <summary>
''' Holds a CSV file name, set only by the constructor, plus column names and row text exposed
''' through read-write properties. Being a structure, it is copied on assignment, so property
''' changes on a copy leave the original unchanged.
''' </summary>
Public Structure CSVStructure

    Private _sColumnsCollection() As String
    Private _sCSVFileName As String
    Private _sHeader As String
    Private _Rows As String

    Property Columns() As String()
        Get
            Return _sColumnsCollection
        End Get
        Set(ByVal value As String())
            _sColumnsCollection = value
        End Set
    End Property

    Property Rows() As String
        Get
            Return _Rows
        End Get
        Set(ByVal value As String)
            _Rows = value
        End Set
    End Property

    Public Sub New(ByRef csvFileName As String)
        _sCSVFileName = csvFileName
    End Sub

End Structure
