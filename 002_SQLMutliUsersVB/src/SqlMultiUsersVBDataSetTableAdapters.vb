Option Strict Off
Option Explicit On

Namespace SqlMultiUsersVBDataSetTableAdapters

    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Partial Public Class SampleTableTableAdapter
        Inherits Global.System.ComponentModel.Component

        ''' <summary>
        ''' Stays Nothing until the Adapter property is first read. The connection-string setting is
        ''' therefore read at that moment, not when the component is constructed.
        ''' </summary>
        Private _adapter As Global.System.Data.SqlClient.SqlDataAdapter

        ''' <summary>
        ''' True by default, so a Fill replaces the table's rows. False keeps the rows already
        ''' there.
        ''' </summary>
        Private _clearBeforeFill As Boolean

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                ' Lazy creation: every command below shares the one connection made in
                ' InitAdapter. The SqlDataAdapter opens that connection around each Fill or Update
                ' and closes it again.
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitAdapter()
            ' The connection string is read from application settings. Changing the setting later
            ' affects only adapters whose Adapter property has not yet been read.
            Dim connection As Global.System.Data.SqlClient.SqlConnection = New Global.System.Data.SqlClient.SqlConnection(Global.SQLMutliUsersVB.My.MySettings.Default.SqlMultiUsersVBConnectionString)
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            ' Fill results arrive under the default source name "Table". This mapping sends them
            ' to the data set's SampleTable, with each column kept under its own name.
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "SampleTable"
            tableMapping.ColumnMappings.Add("SampleID", "SampleID")
            tableMapping.ColumnMappings.Add("SampleData", "SampleData")
            tableMapping.ColumnMappings.Add("MoreSampleData", "MoreSampleData")
            Me._adapter.TableMappings.Add(tableMapping)
            ' SampleID is loaded with the data so that Update can later find each row again by its
            ' key.
            Me._adapter.SelectCommand = New Global.System.Data.SqlClient.SqlCommand("SELECT SampleID, SampleData, MoreSampleData FROM dbo.SampleTable", connection)
            ' Optimistic concurrency: a row is deleted only if every column still holds the value
            ' it had when it was loaded. If another user changed or deleted it, no row matches.
            ' Update then sees zero rows affected and throws DBConcurrencyException.
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand("DELETE FROM [dbo].[SampleTable] WHERE (([SampleID] = @Original_SampleID) AND ((@IsNull_SampleData = 1 AND [SampleData] IS NULL) OR ([SampleData] = @Original_SampleData)) AND ((@IsNull_MoreSampleData = 1 AND [MoreSampleData] IS NULL) OR ([MoreSampleData] = @Original_MoreSampleData)))", connection)
            ' Parameters bound to DataRowVersion.Original carry the values the row had when it was
            ' filled or last saved, not the user's edits.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            ' sourceColumnNullMapping True turns this into a flag, 1 when the original value is
            ' null and 0 otherwise. It exists because SQL equality never matches NULL. For
            ' example, a row loaded with SampleData null sends @IsNull_SampleData = 1, so the IS
            ' NULL branch matches.
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleData", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleData", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleData", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleData", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MoreSampleData", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MoreSampleData", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MoreSampleData", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MoreSampleData", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            ' SampleID is generated by the database, so the insert is followed by a SELECT on
            ' SCOPE_IDENTITY(). That function returns only the identity made in this batch, not
            ' one from another session's insert. The adapter copies the returned row back into the
            ' DataRow, replacing the key the table assigned.
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand("INSERT INTO [dbo].[SampleTable] ([SampleData], [MoreSampleData]) VALUES (@SampleData, @MoreSampleData);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "SELECT SampleID, SampleData, MoreSampleData FROM SampleTable WHERE (SampleID = SCOPE_IDENTITY())", connection)
            ' Insert parameters use DataRowVersion.Current, the values as edited.
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleData", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleData", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MoreSampleData", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MoreSampleData", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            ' The SET clause takes the current values while the WHERE clause checks the originals.
            ' A concurrent change therefore makes the save fail instead of overwriting it. The
            ' trailing SELECT re-reads the row by its original key, so the DataRow ends up holding
            ' what the database stores.
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand("UPDATE [dbo].[SampleTable] SET [SampleData] = @SampleData, [MoreSampleData] = @MoreSampleData WHERE (([SampleID] = @Original_SampleID) AND ((@IsNull_SampleData = 1 AND [SampleData] IS NULL) OR ([SampleData] = @Original_SampleData)) AND ((@IsNull_MoreSampleData = 1 AND [MoreSampleData] IS NULL) OR ([MoreSampleData] = @Original_MoreSampleData)));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)& _ 
                "SELECT SampleID, SampleData, MoreSampleData FROM SampleTable WHERE (SampleID = @Original_SampleID)", connection)
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SampleData", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleData", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MoreSampleData", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MoreSampleData", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            ' The original-value parameters use the same names as in the DELETE. SqlClient binds
            ' them by name, so their position in the collection does not matter.
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_SampleData", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleData", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SampleData", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SampleData", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsNull_MoreSampleData", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MoreSampleData", Global.System.Data.DataRowVersion.Original, true, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MoreSampleData", Global.System.Data.SqlDbType.NVarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MoreSampleData", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As SqlMultiUsersVBDataSet.SampleTableDataTable) As Integer
            ' Clear drops every row together with its pending changes. Unsaved edits are lost on a
            ' refill.
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            ' Returns the number of rows loaded. Reading Adapter here builds the adapter on the
            ' first call.
            Return Me.Adapter.Fill(dataTable)
        End Function

        ''' <summary>
        ''' Only the SampleTable overload is offered, so a save always covers the whole table's
        ''' pending changes.
        ''' </summary>
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Overloads Overridable Function Update(ByVal dataTable As SqlMultiUsersVBDataSet.SampleTableDataTable) As Integer
            ' Sends each Added, Modified and Deleted row through the matching command, row by row,
            ' and returns the rows affected. Saved rows have their changes accepted, so HasChanges
            ' turns False after a full save. A concurrency miss throws, and rows sent before it
            ' stay saved.
            Return Me.Adapter.Update(dataTable)
        End Function
    End Class
End Namespace
