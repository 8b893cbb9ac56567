''-----------------------------------------------------------------------------------------------------
''
''
'' Blacklist Module
''
''
''-----------------------------------------------------------------------------------------------------
''

Module BlackListModule
    Public BlackList1 As Collection = New Collection

    Public Sub Populate_the_list()
        Try
            ' Removes items from the last index down to 1, so each index is still valid when it is
            ' used, and leaves the 1-based Collection empty.
            For i As Integer = BlackList1.Count To 1 Step -1
                BlackList1.Remove(i)
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Populate_the_list", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
End Module
