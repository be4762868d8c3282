''' <summary>
''' Checks the typed SqlMultiUsersVBDataSet without any database: keyed row access, row-changed
''' events, null columns, the 50-character limit on SampleData, and copies made by Clone, Copy and
''' two serializers. TwoRows gives every test its own two-row data set, with one row whose
''' MoreSampleData is null. AssertSameRows looks up each expected row by SampleID in the copy, so
''' row order does not matter.
''' </summary>
Public Class SqlMultiUsersVBDataSetTests

    Private Shared Function TwoRows() As SqlMultiUsersVBDataSet
        Dim ds As New SqlMultiUsersVBDataSet()
        ds.SampleTable.AddSampleTableRow("first", "one")
        ' The null MoreSampleData lets the copy checks cover a null column as well as a filled
        ' one.
        ds.SampleTable.AddSampleTableRow("second", Nothing)
        Return ds
    End Function

    Private Shared Sub AssertSameRows(ByVal expected As SqlMultiUsersVBDataSet, ByVal actual As SqlMultiUsersVBDataSet)
        ' Comparing counts first catches extra rows in the copy, which the loop over expected rows
        ' would not see. A missing row comes back as Nothing, and reading from it throws.
        Assert.Equal(expected.SampleTable.Count, actual.SampleTable.Count)
        For Each row As SqlMultiUsersVBDataSet.SampleTableRow In expected.SampleTable
            Dim copy As SqlMultiUsersVBDataSet.SampleTableRow = actual.SampleTable.FindBySampleID(row.SampleID)
            Assert.Equal(row.SampleData, copy.SampleData)
            ' Only whether MoreSampleData is null is compared. Reading a null value throws
            ' StrongTypingException, as the null test shows.
            Assert.Equal(row.IsMoreSampleDataNull(), copy.IsMoreSampleDataNull())
        Next
    End Sub

    <Fact>
    Public Sub HoldsSampleTableRowsWithTypedAccess()
        Dim table As SqlMultiUsersVBDataSet.SampleTableDataTable = New SqlMultiUsersVBDataSet().SampleTable
        Dim actions As New List(Of DataRowAction)
        ' Every SampleTableRowChanged event appends its action. The expected list shows that the
        ' removal adds no entry.
        AddHandler table.SampleTableRowChanged, Sub(sender, e) actions.Add(e.Action)

        Dim first As SqlMultiUsersVBDataSet.SampleTableRow = table.AddSampleTableRow("first", "one")
        Dim second As SqlMultiUsersVBDataSet.SampleTableRow = table.AddSampleTableRow("second", "two")
        second.MoreSampleData = "changed"
        Dim firstID As Integer = first.SampleID
        table.RemoveSampleTableRow(first)

        ' The table generates SampleID on each add, so the two rows must get different keys
        ' without the test passing any.
        Assert.NotEqual(firstID, second.SampleID)
        Assert.Null(table.FindBySampleID(firstID))
        Assert.Same(second, table.FindBySampleID(second.SampleID))
        ' After the removal, the second row is the only row and sits at index 0.
        Assert.Equal("changed", table(0).MoreSampleData)
        Assert.Equal(New DataRowAction() {DataRowAction.Add, DataRowAction.Add, DataRowAction.Change}, actions.ToArray())
    End Sub

    <Fact>
    Public Sub NullSampleDataIsReportedAndRefusedAsString()
        Dim row As SqlMultiUsersVBDataSet.SampleTableRow = TwoRows().SampleTable(0)
        Assert.False(row.IsSampleDataNull())
        row.SetSampleDataNull()
        Assert.True(row.IsSampleDataNull())
        Assert.Throws(Of StrongTypingException)(Function() row.SampleData)
        Assert.Throws(Of StrongTypingException)(Function() TwoRows().SampleTable(1).MoreSampleData)
    End Sub

    <Fact>
    Public Sub SampleDataLongerThanFiftyCharactersIsRefused()
        Dim row As SqlMultiUsersVBDataSet.SampleTableRow = TwoRows().SampleTable(0)
        row.SampleData = New String("x"c, 50)
        ' The refused 51-character assignment keeps the earlier 50-character value, as the next
        ' line checks.
        Assert.Throws(Of ArgumentException)(Sub() row.SampleData = New String("x"c, 51))
        Assert.Equal(50, row.SampleData.Length)
    End Sub

    <Fact>
    Public Sub CopiesAndSerializedFormsComeBackTyped()
        Dim ds As SqlMultiUsersVBDataSet = TwoRows()

        Dim clone As SqlMultiUsersVBDataSet = CType(ds.Clone(), SqlMultiUsersVBDataSet)
        ' Clone copies the schema and no rows. The typed SampleTable property must point at the
        ' clone's own table.
        Assert.Same(clone.Tables("SampleTable"), clone.SampleTable)
        Assert.Equal(0, clone.SampleTable.Count)
        AssertSameRows(ds, CType(ds.Copy(), SqlMultiUsersVBDataSet))

        Dim serializer As New XmlSerializer(GetType(SqlMultiUsersVBDataSet))
        Dim text As New StringWriter()
        serializer.Serialize(text, ds)
        AssertSameRows(ds, CType(serializer.Deserialize(New StringReader(text.ToString())), SqlMultiUsersVBDataSet))

        Dim stream As New MemoryStream()
        Dim formatter As New BinaryFormatter()
        formatter.Serialize(stream, ds)
        ' The stream is rewound so that Deserialize reads from the start of what was just written.
        stream.Position = 0
        AssertSameRows(ds, CType(formatter.Deserialize(stream), SqlMultiUsersVBDataSet))
    End Sub
End Class
