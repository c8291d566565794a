Namespace datMainCoreTableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=8.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Public Class adpQueryLibrary
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.System.Data.SqlClient.SqlDataAdapter
        
        Private _connection As Global.System.Data.SqlClient.SqlConnection
        
        Private _commandCollection() As Global.System.Data.SqlClient.SqlCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private ReadOnly Property Adapter() As Global.System.Data.SqlClient.SqlDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Friend Property Connection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
            Set
                Me._connection = value
                If (Not (Me.Adapter.InsertCommand) Is Nothing) Then
                    Me.Adapter.InsertCommand.Connection = value
                End If
                If (Not (Me.Adapter.DeleteCommand) Is Nothing) Then
                    Me.Adapter.DeleteCommand.Connection = value
                End If
                If (Not (Me.Adapter.UpdateCommand) Is Nothing) Then
                    Me.Adapter.UpdateCommand.Connection = value
                End If
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    If (Not (Me.CommandCollection(i)) Is Nothing) Then
                        CType(Me.CommandCollection(i),Global.System.Data.SqlClient.SqlCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Protected ReadOnly Property CommandCollection() As Global.System.Data.SqlClient.SqlCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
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
            Me._adapter = New Global.System.Data.SqlClient.SqlDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "QueryLibrary"
            tableMapping.ColumnMappings.Add("QueryID", "QueryID")
            tableMapping.ColumnMappings.Add("QueryName", "QueryName")
            tableMapping.ColumnMappings.Add("SQLQuery", "SQLQuery")
            tableMapping.ColumnMappings.Add("IsStoredProcedure", "IsStoredProcedure")
            tableMapping.ColumnMappings.Add("IsCrystalReport", "IsCrystalReport")
            tableMapping.ColumnMappings.Add("UsePrintPreview", "UsePrintPreview")
            tableMapping.ColumnMappings.Add("ExcelScript", "ExcelScript")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[QueryLibrary] WHERE (([QueryID] = @Original_QueryID) AND (["& _ 
                "QueryName] = @Original_QueryName) AND ([SQLQuery] = @Original_SQLQuery) AND ([Is"& _ 
                "StoredProcedure] = @Original_IsStoredProcedure) AND ([IsCrystalReport] = @Origin"& _ 
                "al_IsCrystalReport) AND ([UsePrintPreview] = @Original_UsePrintPreview) AND ([Ex"& _ 
                "celScript] = @Original_ExcelScript))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_QueryID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QueryID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_QueryName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QueryName", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SQLQuery", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SQLQuery", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IsStoredProcedure", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IsStoredProcedure", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IsCrystalReport", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IsCrystalReport", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_UsePrintPreview", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "UsePrintPreview", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ExcelScript", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ExcelScript", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[QueryLibrary] ([QueryName], [SQLQuery], [IsStoredProcedure], "& _ 
                "[IsCrystalReport], [UsePrintPreview], [ExcelScript]) VALUES (@QueryName, @SQLQue"& _ 
                "ry, @IsStoredProcedure, @IsCrystalReport, @UsePrintPreview, @ExcelScript);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT QueryID, QueryName, SQLQuery, IsStoredProcedure, "& _ 
                "IsCrystalReport, UsePrintPreview, ExcelScript FROM QueryLibrary WHERE (QueryID ="& _ 
                " SCOPE_IDENTITY()) AND (QueryName = @QueryName)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@QueryName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QueryName", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SQLQuery", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SQLQuery", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsStoredProcedure", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IsStoredProcedure", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsCrystalReport", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IsCrystalReport", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@UsePrintPreview", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "UsePrintPreview", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ExcelScript", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ExcelScript", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[QueryLibrary] SET [QueryName] = @QueryName, [SQLQuery] = @SQLQuery"& _ 
                ", [IsStoredProcedure] = @IsStoredProcedure, [IsCrystalReport] = @IsCrystalReport"& _ 
                ", [UsePrintPreview] = @UsePrintPreview, [ExcelScript] = @ExcelScript WHERE (([Qu"& _ 
                "eryID] = @Original_QueryID) AND ([QueryName] = @Original_QueryName) AND ([SQLQue"& _ 
                "ry] = @Original_SQLQuery) AND ([IsStoredProcedure] = @Original_IsStoredProcedure"& _ 
                ") AND ([IsCrystalReport] = @Original_IsCrystalReport) AND ([UsePrintPreview] = @"& _ 
                "Original_UsePrintPreview) AND ([ExcelScript] = @Original_ExcelScript));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELE"& _ 
                "CT QueryID, QueryName, SQLQuery, IsStoredProcedure, IsCrystalReport, UsePrintPre"& _ 
                "view, ExcelScript FROM QueryLibrary WHERE (QueryID = @QueryID) AND (QueryName = "& _ 
                "@QueryName)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@QueryName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QueryName", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SQLQuery", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SQLQuery", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsStoredProcedure", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IsStoredProcedure", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@IsCrystalReport", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IsCrystalReport", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@UsePrintPreview", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "UsePrintPreview", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ExcelScript", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ExcelScript", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_QueryID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QueryID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_QueryName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "QueryName", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SQLQuery", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SQLQuery", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IsStoredProcedure", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IsStoredProcedure", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_IsCrystalReport", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "IsCrystalReport", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_UsePrintPreview", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "UsePrintPreview", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ExcelScript", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ExcelScript", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@QueryID", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "QueryID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitConnection()
            Me._connection = New Global.System.Data.SqlClient.SqlConnection()
            Me._connection.ConnectionString = My.MySettings.Default.Core_BSContainersConnectionString
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute()>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.System.Data.SqlClient.SqlCommand(0) {}
            Me._commandCollection(0) = New Global.System.Data.SqlClient.SqlCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT QueryID, QueryName, SQLQuery, IsStoredProcedure, IsCrystalReport, UsePrint"& _ 
                "Preview, ExcelScript FROM dbo.QueryLibrary"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As datMainCore.QueryLibraryDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overloads Overridable Function GetData() As datMainCore.QueryLibraryDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As datMainCore.QueryLibraryDataTable = New datMainCore.QueryLibraryDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As datMainCore.QueryLibraryDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As datMainCore) As Integer
            Return Me.Adapter.Update(dataSet, "QueryLibrary")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overloads Overridable Function Delete(ByVal Original_QueryID As Integer, ByVal Original_QueryName As String, ByVal Original_SQLQuery As String, ByVal Original_IsStoredProcedure As Boolean, ByVal Original_IsCrystalReport As Boolean, ByVal Original_UsePrintPreview As Boolean, ByVal Original_ExcelScript As String) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_QueryID,Integer)
            If (Original_QueryName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_QueryName")
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_QueryName,String)
            End If
            If (Original_SQLQuery Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_SQLQuery")
            Else
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_SQLQuery,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_IsStoredProcedure,Boolean)
            Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_IsCrystalReport,Boolean)
            Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_UsePrintPreview,Boolean)
            If (Original_ExcelScript Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ExcelScript")
            Else
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_ExcelScript,String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.DeleteCommand.Connection.State
            If ((Me.Adapter.DeleteCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.DeleteCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.DeleteCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.DeleteCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overloads Overridable Function Insert(ByVal QueryName As String, ByVal SQLQuery As String, ByVal IsStoredProcedure As Boolean, ByVal IsCrystalReport As Boolean, ByVal UsePrintPreview As Boolean, ByVal ExcelScript As String) As Integer
            If (QueryName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("QueryName")
            Else
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(QueryName,String)
            End If
            If (SQLQuery Is Nothing) Then
                Throw New Global.System.ArgumentNullException("SQLQuery")
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(SQLQuery,String)
            End If
            Me.Adapter.InsertCommand.Parameters(2).Value = CType(IsStoredProcedure,Boolean)
            Me.Adapter.InsertCommand.Parameters(3).Value = CType(IsCrystalReport,Boolean)
            Me.Adapter.InsertCommand.Parameters(4).Value = CType(UsePrintPreview,Boolean)
            If (ExcelScript Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ExcelScript")
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(ExcelScript,String)
            End If
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.InsertCommand.Connection.State
            If ((Me.Adapter.InsertCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.InsertCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.InsertCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.InsertCommand.Connection.Close
                End If
            End Try
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overloads Overridable Function Update(ByVal QueryName As String, ByVal SQLQuery As String, ByVal IsStoredProcedure As Boolean, ByVal IsCrystalReport As Boolean, ByVal UsePrintPreview As Boolean, ByVal ExcelScript As String, ByVal Original_QueryID As Integer, ByVal Original_QueryName As String, ByVal Original_SQLQuery As String, ByVal Original_IsStoredProcedure As Boolean, ByVal Original_IsCrystalReport As Boolean, ByVal Original_UsePrintPreview As Boolean, ByVal Original_ExcelScript As String, ByVal QueryID As Integer) As Integer
            If (QueryName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("QueryName")
            Else
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(QueryName,String)
            End If
            If (SQLQuery Is Nothing) Then
                Throw New Global.System.ArgumentNullException("SQLQuery")
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(SQLQuery,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(2).Value = CType(IsStoredProcedure,Boolean)
            Me.Adapter.UpdateCommand.Parameters(3).Value = CType(IsCrystalReport,Boolean)
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(UsePrintPreview,Boolean)
            If (ExcelScript Is Nothing) Then
                Throw New Global.System.ArgumentNullException("ExcelScript")
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(ExcelScript,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(6).Value = CType(Original_QueryID,Integer)
            If (Original_QueryName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_QueryName")
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(Original_QueryName,String)
            End If
            If (Original_SQLQuery Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_SQLQuery")
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Original_SQLQuery,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(9).Value = CType(Original_IsStoredProcedure,Boolean)
            Me.Adapter.UpdateCommand.Parameters(10).Value = CType(Original_IsCrystalReport,Boolean)
            Me.Adapter.UpdateCommand.Parameters(11).Value = CType(Original_UsePrintPreview,Boolean)
            If (Original_ExcelScript Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_ExcelScript")
            Else
                Me.Adapter.UpdateCommand.Parameters(12).Value = CType(Original_ExcelScript,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(QueryID,Integer)
            Dim previousConnectionState As Global.System.Data.ConnectionState = Me.Adapter.UpdateCommand.Connection.State
            If ((Me.Adapter.UpdateCommand.Connection.State And Global.System.Data.ConnectionState.Open)  _
                        <> Global.System.Data.ConnectionState.Open) Then
                Me.Adapter.UpdateCommand.Connection.Open
            End If
            Try 
                Dim returnValue As Integer = Me.Adapter.UpdateCommand.ExecuteNonQuery
                Return returnValue
            Finally
                If (previousConnectionState = Global.System.Data.ConnectionState.Closed) Then
                    Me.Adapter.UpdateCommand.Connection.Close
                End If
            End Try
        End Function
        
        Public Sub createTransact(ByVal trans As Global.System.Data.SqlClient.SqlTransaction)
            Me.Connection = trans.Connection
            Me._adapter.DeleteCommand.Transaction = trans
            Me._adapter.UpdateCommand.Transaction = trans
            Me._adapter.InsertCommand.Transaction = trans
            Dim comm As Global.System.Data.SqlClient.SqlCommand
            For Each comm In Me._commandCollection
                comm.Transaction = trans
            Next
        End Sub
        
        Public ReadOnly Property GetConnection() As Global.System.Data.SqlClient.SqlConnection
            Get
                If (Me._connection Is Nothing) Then
                    Me.InitConnection
                End If
                Return Me._connection
            End Get
        End Property
    End Class
    
End Namespace
