''' <summary>
''' Offers the gage's free test slots (vacant and not yet taken for download) so more tests can be
''' set up; the ticked ones are read back with GetAvailableTests after OK.
''' </summary>
Partial Public Class FormAddTest

    ''' <summary>
    ''' The 1-based test number of each item in the list, in the same order.
    ''' </summary>
    Private m_anTestNumbers As New List(Of Integer)

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Text = LangDef.LoadString("TestTxt")
        ButtonCancel.Text = LangDef.LoadString("CancelTxt")
    End Sub

    ''' <summary>
    ''' Lists "T1".."T&lt;IFC_MEM_TESTS&gt;" for each slot of gage nTransducerIndex that is vacant and
    ''' not already marked downloadable, none ticked.
    ''' </summary>
    Public Sub PopulateAvailableTests(ByVal nTransducerIndex As Integer)
        Try
            CheckedListBoxTests.Items.Clear()
            m_anTestNumbers.Clear()
            Dim objTransducer As Common.Transducer = FormMain.Common.TransducerList(nTransducerIndex)
            For nTest As Integer = 0 To Common.IFC_MEM_TESTS - 1
                If objTransducer(nTest).TestStatus = Common.LogStatus.Vacant AndAlso objTransducer.DownlodableTests(nTest) <> nTest + 1 Then
                    CheckedListBoxTests.Items.Add("T" & (nTest + 1).ToString(), False)
                    m_anTestNumbers.Add(nTest + 1)
                End If
            Next
            ButtonOK.Enabled = False
        Catch ex As Exception
            FormMain.LogExceptionInfo(ex)
        End Try
    End Sub

    ''' <summary>
    ''' The 1-based numbers of the ticked tests, in list order.
    ''' </summary>
    Public Function GetAvailableTests() As List(Of Integer)
        Dim anTests As New List(Of Integer)
        For Each nItem As Integer In CheckedListBoxTests.CheckedIndices
            anTests.Add(m_anTestNumbers(nItem))
        Next
        Return anTests
    End Function

    ''' <summary>
    ''' OK needs at least one ticked test. ItemCheck comes before the tick changes, so the new
    ''' state is counted here.
    ''' </summary>
    Private Sub CheckedListBoxTests_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles CheckedListBoxTests.ItemCheck
        Dim nChecked As Integer = CheckedListBoxTests.CheckedIndices.Count
        If e.NewValue = CheckState.Checked And e.CurrentValue <> CheckState.Checked Then
            nChecked += 1
        ElseIf e.NewValue <> CheckState.Checked And e.CurrentValue = CheckState.Checked Then
            nChecked -= 1
        End If
        ButtonOK.Enabled = nChecked > 0
    End Sub

End Class
