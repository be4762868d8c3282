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
        ' Mono's grid adds a blank row to the BindingSource whenever its new-row line becomes current
        ' (Save then inserts it), and crashes when the navigator adds the first row while that line is
        ' there: rows are added with the navigator's Add button only.
        Me.SampleTableDataGridView.AllowUserToAddRows = False
        ' Mono's DataView reports an added row as added again when it is committed, and the grid then
        ' shows a blank extra row: rebuild the grid's rows once that is over.
        AddHandler Me.SampleTableBindingSource.ListChanged, Sub() If Me.SampleTableDataGridView.Rows.Count > Me.SampleTableBindingSource.Count Then Me.BeginInvoke(New Action(Sub() Me.SampleTableBindingSource.ResetBindings(False)))
        ' Mono's Validate does nothing, so Save would miss the cell still being edited: end that edit
        ' as soon as a navigator button is pressed.
        AddHandler Me.SampleTableBindingNavigator.MouseDown, Sub() Me.SampleTableDataGridView.EndEdit()
        ' Mono's BindingSource.AddNew leaves the current row where it was: make the added row current,
        ' and commit it there, so that the rebuild above comes now and not when another row is clicked
        ' (it would lose that click's cell).
        AddHandler Me.BindingNavigatorAddNewItem.Click, Sub() Me.SampleTableBindingSource.MoveLast()
        AddHandler Me.BindingNavigatorAddNewItem.Click, Sub() Me.SampleTableBindingSource.EndEdit()

    End Sub
End Class
