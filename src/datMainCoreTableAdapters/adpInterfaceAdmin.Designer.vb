Namespace datMainCoreTableAdapters
    
    <Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=8.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "2.0.0.0"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class adpInterfaceAdmin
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
            tableMapping.DataSetTable = "InterfaceAdmin"
            tableMapping.ColumnMappings.Add("SCADAID", "SCADAID")
            tableMapping.ColumnMappings.Add("MachineName", "MachineName")
            tableMapping.ColumnMappings.Add("PCName", "PCName")
            tableMapping.ColumnMappings.Add("AdminUserName", "AdminUserName")
            tableMapping.ColumnMappings.Add("AdminPassword", "AdminPassword")
            tableMapping.ColumnMappings.Add("ActivePC", "ActivePC")
            tableMapping.ColumnMappings.Add("ScreenDump", "ScreenDump")
            tableMapping.ColumnMappings.Add("WirelessWarningSMSNumber", "WirelessWarningSMSNumber")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM [dbo].[InterfaceAdmin] WHERE (([SCADAID] = @Original_SCADAID) AND ([M"& _ 
                "achineName] = @Original_MachineName) AND ([PCName] = @Original_PCName) AND ([Admi"& _ 
                "nUserName] = @Original_AdminUserName) AND ([AdminPassword] = @Original_AdminPassw"& _ 
                "ord) AND ([ActivePC] = @Original_ActivePC) AND ([ScreenDump] = @Original_ScreenDu"& _ 
                "mp) AND ([WirelessWarningSMSNumber] = @Original_WirelessWarningSMSNumber))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SCADAID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SCADAID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MachineName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MachineName", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PCName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PCName", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AdminUserName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AdminUserName", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AdminPassword", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AdminPassword", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ActivePC", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ActivePC", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ScreenDump", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ScreenDump", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.DeleteCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_WirelessWarningSMSNumber", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "WirelessWarningSMSNumber", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO [dbo].[InterfaceAdmin] ([MachineName], [PCName], [AdminUserName], [Ad"& _ 
                "minPassword], [ActivePC], [ScreenDump], [WirelessWarningSMSNumber]) VALUES (@Mach"& _ 
                "ineName, @PCName, @AdminUserName, @AdminPassword, @ActivePC, @ScreenDump, @Wirele"& _ 
                "ssWarningSMSNumber);"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT SCADAID, MachineName, PCName, AdminUserName, AdminPass"& _ 
                "word, ActivePC, ScreenDump, WirelessWarningSMSNumber FROM InterfaceAdmin WHERE (S"& _ 
                "CADAID = SCOPE_IDENTITY())"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MachineName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MachineName", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PCName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PCName", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AdminUserName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AdminUserName", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AdminPassword", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AdminPassword", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ActivePC", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ActivePC", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ScreenDump", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ScreenDump", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.InsertCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@WirelessWarningSMSNumber", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "WirelessWarningSMSNumber", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand = New Global.System.Data.SqlClient.SqlCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE [dbo].[InterfaceAdmin] SET [MachineName] = @MachineName, [PCName] = @PCNam"& _ 
                "e, [AdminUserName] = @AdminUserName, [AdminPassword] = @AdminPassword, [ActivePC]"& _ 
                " = @ActivePC, [ScreenDump] = @ScreenDump, [WirelessWarningSMSNumber] = @WirelessW"& _ 
                "arningSMSNumber WHERE (([SCADAID] = @Original_SCADAID) AND ([MachineName] = @Orig"& _ 
                "inal_MachineName) AND ([PCName] = @Original_PCName) AND ([AdminUserName] = @Origi"& _ 
                "nal_AdminUserName) AND ([AdminPassword] = @Original_AdminPassword) AND ([ActivePC"& _ 
                "] = @Original_ActivePC) AND ([ScreenDump] = @Original_ScreenDump) AND ([WirelessW"& _ 
                "arningSMSNumber] = @Original_WirelessWarningSMSNumber));"&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"SELECT SCADAID, MachineNa"& _ 
                "me, PCName, AdminUserName, AdminPassword, ActivePC, ScreenDump, WirelessWarningSM"& _ 
                "SNumber FROM InterfaceAdmin WHERE (SCADAID = @SCADAID)"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@MachineName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MachineName", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@PCName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PCName", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AdminUserName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AdminUserName", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@AdminPassword", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AdminPassword", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ActivePC", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ActivePC", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@ScreenDump", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ScreenDump", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@WirelessWarningSMSNumber", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "WirelessWarningSMSNumber", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_SCADAID", Global.System.Data.SqlDbType.Int, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "SCADAID", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_MachineName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "MachineName", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_PCName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "PCName", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AdminUserName", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AdminUserName", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_AdminPassword", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "AdminPassword", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ActivePC", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ActivePC", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_ScreenDump", Global.System.Data.SqlDbType.Bit, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "ScreenDump", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@Original_WirelessWarningSMSNumber", Global.System.Data.SqlDbType.VarChar, 0, Global.System.Data.ParameterDirection.Input, 0, 0, "WirelessWarningSMSNumber", Global.System.Data.DataRowVersion.Original, false, Nothing, "", "", ""))
            Me._adapter.UpdateCommand.Parameters.Add(New Global.System.Data.SqlClient.SqlParameter("@SCADAID", Global.System.Data.SqlDbType.Int, 4, Global.System.Data.ParameterDirection.Input, 0, 0, "SCADAID", Global.System.Data.DataRowVersion.Current, false, Nothing, "", "", ""))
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
            Me._commandCollection(0).CommandText = "SELECT SCADAID, MachineName, PCName, AdminUserName, AdminPassword, ActivePC, Scre"& _ 
                "enDump, WirelessWarningSMSNumber FROM dbo.InterfaceAdmin"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overloads Overridable Function Fill(ByVal dataTable As datMainCore.InterfaceAdminDataTable) As Integer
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
        Public Overloads Overridable Function GetData() As datMainCore.InterfaceAdminDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As datMainCore.InterfaceAdminDataTable = New datMainCore.InterfaceAdminDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataTable As datMainCore.InterfaceAdminDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overloads Overridable Function Update(ByVal dataSet As datMainCore) As Integer
            Return Me.Adapter.Update(dataSet, "InterfaceAdmin")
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
        Public Overloads Overridable Function Delete(ByVal Original_SCADAID As Integer, ByVal Original_MachineName As String, ByVal Original_PCName As String, ByVal Original_AdminUserName As String, ByVal Original_AdminPassword As String, ByVal Original_ActivePC As Boolean, ByVal Original_ScreenDump As Boolean, ByVal Original_WirelessWarningSMSNumber As String) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_SCADAID,Integer)
            If (Original_MachineName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_MachineName")
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_MachineName,String)
            End If
            If (Original_PCName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_PCName")
            Else
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_PCName,String)
            End If
            If (Original_AdminUserName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_AdminUserName")
            Else
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_AdminUserName,String)
            End If
            If (Original_AdminPassword Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_AdminPassword")
            Else
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(Original_AdminPassword,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_ActivePC,Boolean)
            Me.Adapter.DeleteCommand.Parameters(6).Value = CType(Original_ScreenDump,Boolean)
            If (Original_WirelessWarningSMSNumber Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_WirelessWarningSMSNumber")
            Else
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_WirelessWarningSMSNumber,String)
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
        Public Overloads Overridable Function Insert(ByVal MachineName As String, ByVal PCName As String, ByVal AdminUserName As String, ByVal AdminPassword As String, ByVal ActivePC As Boolean, ByVal ScreenDump As Boolean, ByVal WirelessWarningSMSNumber As String) As Integer
            If (MachineName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("MachineName")
            Else
                Me.Adapter.InsertCommand.Parameters(0).Value = CType(MachineName,String)
            End If
            If (PCName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("PCName")
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(PCName,String)
            End If
            If (AdminUserName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("AdminUserName")
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(AdminUserName,String)
            End If
            If (AdminPassword Is Nothing) Then
                Throw New Global.System.ArgumentNullException("AdminPassword")
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(AdminPassword,String)
            End If
            Me.Adapter.InsertCommand.Parameters(4).Value = CType(ActivePC,Boolean)
            Me.Adapter.InsertCommand.Parameters(5).Value = CType(ScreenDump,Boolean)
            If (WirelessWarningSMSNumber Is Nothing) Then
                Throw New Global.System.ArgumentNullException("WirelessWarningSMSNumber")
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(WirelessWarningSMSNumber,String)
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
        Public Overloads Overridable Function Update(ByVal MachineName As String, ByVal PCName As String, ByVal AdminUserName As String, ByVal AdminPassword As String, ByVal ActivePC As Boolean, ByVal ScreenDump As Boolean, ByVal WirelessWarningSMSNumber As String, ByVal Original_SCADAID As Integer, ByVal Original_MachineName As String, ByVal Original_PCName As String, ByVal Original_AdminUserName As String, ByVal Original_AdminPassword As String, ByVal Original_ActivePC As Boolean, ByVal Original_ScreenDump As Boolean, ByVal Original_WirelessWarningSMSNumber As String, ByVal SCADAID As Integer) As Integer
            If (MachineName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("MachineName")
            Else
                Me.Adapter.UpdateCommand.Parameters(0).Value = CType(MachineName,String)
            End If
            If (PCName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("PCName")
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(PCName,String)
            End If
            If (AdminUserName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("AdminUserName")
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(AdminUserName,String)
            End If
            If (AdminPassword Is Nothing) Then
                Throw New Global.System.ArgumentNullException("AdminPassword")
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(AdminPassword,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(4).Value = CType(ActivePC,Boolean)
            Me.Adapter.UpdateCommand.Parameters(5).Value = CType(ScreenDump,Boolean)
            If (WirelessWarningSMSNumber Is Nothing) Then
                Throw New Global.System.ArgumentNullException("WirelessWarningSMSNumber")
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(WirelessWarningSMSNumber,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(7).Value = CType(Original_SCADAID,Integer)
            If (Original_MachineName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_MachineName")
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(Original_MachineName,String)
            End If
            If (Original_PCName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_PCName")
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(Original_PCName,String)
            End If
            If (Original_AdminUserName Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_AdminUserName")
            Else
                Me.Adapter.UpdateCommand.Parameters(10).Value = CType(Original_AdminUserName,String)
            End If
            If (Original_AdminPassword Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_AdminPassword")
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(Original_AdminPassword,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(12).Value = CType(Original_ActivePC,Boolean)
            Me.Adapter.UpdateCommand.Parameters(13).Value = CType(Original_ScreenDump,Boolean)
            If (Original_WirelessWarningSMSNumber Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_WirelessWarningSMSNumber")
            Else
                Me.Adapter.UpdateCommand.Parameters(14).Value = CType(Original_WirelessWarningSMSNumber,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(SCADAID,Integer)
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
        
        Public Overloads Sub createTransact(ByVal trans As Global.System.Data.SqlClient.SqlTransaction)
            Me.Connection = trans.Connection
            Me._adapter.DeleteCommand.Transaction = trans
            Me._adapter.UpdateCommand.Transaction = trans
            Me._adapter.InsertCommand.Transaction = trans
            Dim com As Global.System.Data.SqlClient.SqlCommand
            For Each com In Me._commandCollection
                com.Transaction = trans
            Next com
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
