''' <summary>
''' Changes the parameters of the connection id. The tag list shows each parameter's value as the
''' service holds it; what the user changes is set and applied only on OK, so Cancel changes
''' nothing. A failed call is logged by MainForm and the dialog stays open.
''' </summary>
Public Class EditForm

    Public id As Integer

    ''' <summary>
    ''' The values the user changed, by tag, and the tag and value the text box shows.
    ''' </summary>
    Private changes As New Dictionary(Of String, String)
    Private shownTag As String = ""
    Private shownValue As String = ""

    Private Sub EditForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Selecting the first tag shows its value.
        MainForm.SetComboboxTags(cboTag)
    End Sub

    Private Sub KeepChange()
        If shownTag <> "" AndAlso txtValue.Text <> shownValue Then changes(shownTag) = txtValue.Text
    End Sub

    Private Sub cboTag_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTag.SelectedIndexChanged
        KeepChange()
        shownTag = cboTag.Text
        If Not changes.TryGetValue(shownTag, shownValue) Then
            Dim value As Object = 0
            If MainForm.Succeeded(MainForm.sec_GetParam(id, shownTag, value), "sec_GetParam") Then
                shownValue = CStr(value)
            Else
                shownValue = ""
            End If
        End If
        txtValue.Text = shownValue
    End Sub

    Private Sub OKBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKBtn.Click
        KeepChange()
        For Each change As KeyValuePair(Of String, String) In changes
            If Not MainForm.Succeeded(MainForm.sec_SetParam(id, change.Key, change.Value), "sec_SetParam") Then
                Return
            End If
        Next
        If MainForm.Succeeded(MainForm.sec_ApplyConnection(id), "sec_ApplyConnection") AndAlso _
            MainForm.Succeeded(MainForm.sec_UpdateConnectionStatus(id), "sec_UpdateConnectionStatus") Then
            Me.DialogResult = DialogResult.OK
        End If
    End Sub

End Class
