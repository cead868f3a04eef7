''' <summary>
''' Data shared between threads of the table view: FormTableView's loader thread builds the table
''' from the temp file and the form binds its grid to it after the thread has ended.
''' </summary>
Public Module ApplicationConstant
    Public csvDataTable As DataTable
End Module
