Public Class Form1

    Private Sub SampleTableBindingNavigatorSaveItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SampleTableBindingNavigatorSaveItem.Click
        ' Commits the open grid cell first.
        Me.Validate()
        ' Commits the row still in edit, else Update misses its changes.
        Me.SampleTableBindingSource.EndEdit()
        Me.SampleTableTableAdapter.Update(Me.UserInstancesVBDataSet.SampleTable)

    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.SampleTableTableAdapter.Fill(Me.UserInstancesVBDataSet.SampleTable)

    End Sub
End Class
