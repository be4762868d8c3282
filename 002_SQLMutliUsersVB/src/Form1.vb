Public Class Form1

    Private Sub SampleTableBindingNavigatorSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SampleTableBindingNavigatorSaveItem.Click
        ' Push the active grid cell's value into its row first.
        Me.Validate()
        ' Commit the row still being edited, or Update will not send it.
        Me.SampleTableBindingSource.EndEdit()
        Me.SampleTableTableAdapter.Update(Me.SqlMultiUsersVBDataSet.SampleTable)

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SampleTableTableAdapter.Fill(Me.SqlMultiUsersVBDataSet.SampleTable)

    End Sub
End Class
