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
        ' Mono's grid misses rows filled while it is bound and keeps a phantom new row: drop that row
        ' and rebind, so the grid shows the rows and Save does not insert an empty one.
        Me.SampleTableBindingSource.CancelEdit()
        Me.SampleTableBindingSource.ResetBindings(True)

    End Sub
End Class
