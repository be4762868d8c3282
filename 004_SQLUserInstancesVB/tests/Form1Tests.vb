' Starts the SQL Server stand-in on a free port of this machine, over a new data folder that holds
' only the program's schema script, points the program's connection-string setting at it, and
' stops it when the tests are done.
Public Class StandInFixture
    Implements IDisposable

    Public ReadOnly ConnectionString As String
    Private ReadOnly standIn As Process
    Private ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())

    Public Sub New()
        Directory.CreateDirectory(folder)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UserInstancesVB.sql"), Path.Combine(folder, "UserInstancesVB.sql"))
        Dim free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        free.Start()
        Dim port As Integer = CType(free.LocalEndpoint, Net.IPEndPoint).Port
        free.Stop()
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SqlServerStandIn.exe") & """ " & port & " """ & folder & """")
        start.UseShellExecute = False
        start.RedirectStandardOutput = True
        standIn = Process.Start(start)
        standIn.StandardOutput.ReadLine() ' it says so once it listens
        ConnectionString = "Data Source=127.0.0.1," & port & ";Initial Catalog=UserInstancesVB;User ID=tests;Password=tests"
        Global.SQLUserInstancesVB.My.MySettings.Default("UserInstancesVBConnectionString") = ConnectionString
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' WaitForExit makes sure the process has ended before the folder and its database file are
        ' deleted.
        standIn.Kill()
        standIn.WaitForExit()
        Directory.Delete(folder, True)
    End Sub
End Class

''' <summary>
''' xUnit makes one StandInFixture for all the tests of this class, so they share one database, and
''' each test first empties SampleTable through Seed.
''' </summary>
Public Class Form1Tests
    Implements IClassFixture(Of StandInFixture)

    Private ReadOnly standIn As StandInFixture

    Public Sub New(ByVal standIn As StandInFixture)
        Me.standIn = standIn
    End Sub

    Private Function Database(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Using connection As New SqlConnection(standIn.ConnectionString), command As New SqlCommand(sql, connection)
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Dim table As New DataTable()
            Call New SqlDataAdapter(command).Fill(table)
            Return table
        End Using
    End Function

    ' Empties SampleTable, adds one row for each text and gives back their SampleIDs.
    Private Function Seed(ByVal ParamArray texts() As String) As Integer()
        Database("DELETE FROM SampleTable")
        ' Each text is inserted by its own call, so the ids come back in the order of the texts.
        Return texts.Select(Function(text) CInt(Database("INSERT INTO SampleTable (SampleData) VALUES (@p0); SELECT SCOPE_IDENTITY()", text).Rows(0)(0))).ToArray()
    End Function

    Private Function StoredSampleData() As String()
        ' Ordered by SampleID so that the texts come back in the order their rows were inserted.
        Return Database("SELECT SampleData FROM SampleTable ORDER BY SampleID").Rows.Cast(Of DataRow)().Select(Function(row) CStr(row(0))).ToArray()
    End Function

    ''' <summary>
    ''' Show raises the form's Load, and DoEvents handles the pending window messages, so the grid
    ''' is filled before the test reads it.
    ''' </summary>
    Private Shared Function ShownForm() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    <Fact>
    Public Sub ShownFormLoadsTheDatabaseRowsIntoItsGrid()
        Dim ids As Integer() = Seed("first", "second")
        Using form As Form1 = ShownForm()
            ' The grid's placeholder row for adding is left out, because it holds no database row.
            Dim shown = form.SampleTableDataGridView.Rows.Cast(Of DataGridViewRow)().Where(Function(row) Not row.IsNewRow)
            Assert.Equal(New Object() {ids(0), ids(1)}, shown.Select(Function(row) row.Cells(0).Value).ToArray())
            Assert.Equal(New Object() {"first", "second"}, shown.Select(Function(row) row.Cells(1).Value).ToArray())
            Assert.Equal(2, form.SampleTableBindingSource.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SaveSendsAddedChangedAndDeletedRowsToTheDatabase()
        ' With no texts, Seed only empties the table.
        Seed()
        Using form As Form1 = ShownForm()
            Dim added As New List(Of DataRowView)
            Dim add = Sub(text As String)
                          form.BindingNavigatorAddNewItem.PerformClick()
                          ' The view is kept so that its SampleID can be read once the save has
                          ' given the row its database id.
                          added.Add(CType(form.SampleTableBindingSource.Current, DataRowView))
                          added.Last()("SampleData") = text
                      End Sub
            add("first") : add("second")
            form.SampleTableBindingNavigatorSaveItem.PerformClick()

            Assert.Equal(New String() {"first", "second"}, StoredSampleData())
            ' After saving, the form's rows must hold the SampleIDs that the database gave them,
            ' in the same order.
            Assert.Equal(Database("SELECT SampleID FROM SampleTable ORDER BY SampleID").Rows.Cast(Of DataRow)().Select(Function(row) row(0)).ToArray(), added.Select(Function(row) row("SampleID")).ToArray())
            ' No pending changes means the save took every added row.
            Assert.False(form.UserInstancesVBDataSet.HasChanges())
            ' Another user's row takes the SampleID that follows the form's rows.
            Database("INSERT INTO SampleTable (SampleData) VALUES (@p0)", "other user's")
            added(0).Row("SampleData") = "changed"
            added(1).Row.Delete()
            add("third") : add("fourth")
            form.SampleTableBindingNavigatorSaveItem.PerformClick()
            ' If the first rows got ids n and n+1, the other user's row gets n+2 and the rows
            ' third and fourth get n+3 and n+4. With second deleted, the order by SampleID is
            ' changed, other user's, third, fourth.
            Assert.Equal(New String() {"changed", "other user's", "third", "fourth"}, StoredSampleData())
        End Using
    End Sub

    <Fact>
    Public Sub SampleDataLongerThanFiftyCharactersIsRefusedBeforeAnythingIsSent()
        Dim ids As Integer() = Seed("short")
        Using form As Form1 = ShownForm()
            Dim row As UserInstancesVBDataSet.SampleTableRow = form.UserInstancesVBDataSet.SampleTable.FindBySampleID(ids(0))
            ' 51 characters are one more than the test's limit, and the DataTable refuses the
            ' value when it is assigned, so the row keeps its old value.
            Assert.Throws(Of ArgumentException)(Sub() row.SampleData = New String("x"c, 51))
            Assert.False(form.UserInstancesVBDataSet.HasChanges())
            ' With no changes pending, this save has nothing to send; the stored text is checked
            ' after the form is closed.
            form.SampleTableBindingNavigatorSaveItem.PerformClick()
        End Using
        Assert.Equal(New String() {"short"}, StoredSampleData())
    End Sub

    <Fact>
    Public Sub SavingARowThatAnotherUserChangedOrDeletedIsRefused()
        Dim ids As Integer() = Seed("shared")
        Using form As Form1 = ShownForm()
            ' The row is deleted behind the form's back, so the form's update finds no row and the
            ' save must fail with DBConcurrencyException.
            Database("DELETE FROM SampleTable WHERE SampleID = @p0", ids(0))
            form.UserInstancesVBDataSet.SampleTable(0).SampleData = "edited"
            Assert.Throws(Of DBConcurrencyException)(Sub() form.SampleTableBindingNavigatorSaveItem.PerformClick())
        End Using
        ' Another user's change to the row is neither overwritten by an edit of another column nor
        ' deleted unseen.
        For Each mine As Action(Of UserInstancesVBDataSet.SampleTableRow) In {Sub(row) row.MoreSampleData = "mine", Sub(row) row.Delete()}
            ids = Seed("shared")
            Using form As Form1 = ShownForm()
                Database("UPDATE SampleTable SET SampleData = @p0 WHERE SampleID = @p1", "theirs", ids(0))
                ' The first action changes only MoreSampleData, and the test still expects a
                ' conflict, because another user has changed SampleData.
                mine(form.UserInstancesVBDataSet.SampleTable(0))
                Assert.Throws(Of DBConcurrencyException)(Sub() form.SampleTableBindingNavigatorSaveItem.PerformClick())
            End Using
            ' Neither the edit nor the delete may reach the database, so the other user's text
            ' stays.
            Assert.Equal(New String() {"theirs"}, StoredSampleData())
        Next
    End Sub
End Class
