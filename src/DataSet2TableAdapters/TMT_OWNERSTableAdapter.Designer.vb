Namespace DataSet2TableAdapters
    
    '''<summary>
    '''Represents the connection and commands used to retrieve and save data.
    '''</summary>
    <Global.System.ComponentModel.DesignerCategoryAttribute("code"),  _
     Global.System.ComponentModel.ToolboxItem(true),  _
     Global.System.ComponentModel.DataObjectAttribute(true),  _
     Global.System.ComponentModel.DesignerAttribute("Microsoft.VSDesigner.DataSource.Design.TableAdapterDesigner, Microsoft.VSDesigner"& _ 
        ", Version=10.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a"),  _
     Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
    Partial Public Class TMT_OWNERSTableAdapter
        Inherits Global.System.ComponentModel.Component
        
        Private WithEvents _adapter As Global.Oracle.DataAccess.Client.OracleDataAdapter
        
        Private _connection As Global.Oracle.DataAccess.Client.OracleConnection
        
        Private _transaction As Global.Oracle.DataAccess.Client.OracleTransaction
        
        Private _commandCollection() As Global.Oracle.DataAccess.Client.OracleCommand
        
        Private _clearBeforeFill As Boolean
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Sub New()
            MyBase.New
            Me.ClearBeforeFill = true
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected Friend ReadOnly Property Adapter() As Global.Oracle.DataAccess.Client.OracleDataAdapter
            Get
                If (Me._adapter Is Nothing) Then
                    Me.InitAdapter
                End If
                Return Me._adapter
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Connection() As Global.Oracle.DataAccess.Client.OracleConnection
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
                        CType(Me.CommandCollection(i),Global.Oracle.DataAccess.Client.OracleCommand).Connection = value
                    End If
                    i = (i + 1)
                Loop
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Friend Property Transaction() As Global.Oracle.DataAccess.Client.OracleTransaction
            Get
                Return Me._transaction
            End Get
            Set
                Me._transaction = value
                Dim i As Integer = 0
                Do While (i < Me.CommandCollection.Length)
                    Me.CommandCollection(i).Transaction = Me._transaction
                    i = (i + 1)
                Loop
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.DeleteCommand) Is Nothing)) Then
                    Me.Adapter.DeleteCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.InsertCommand) Is Nothing)) Then
                    Me.Adapter.InsertCommand.Transaction = Me._transaction
                End If
                If ((Not (Me.Adapter) Is Nothing)  _
                            AndAlso (Not (Me.Adapter.UpdateCommand) Is Nothing)) Then
                    Me.Adapter.UpdateCommand.Transaction = Me._transaction
                End If
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Protected ReadOnly Property CommandCollection() As Global.Oracle.DataAccess.Client.OracleCommand()
            Get
                If (Me._commandCollection Is Nothing) Then
                    Me.InitCommandCollection
                End If
                Return Me._commandCollection
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Public Property ClearBeforeFill() As Boolean
            Get
                Return Me._clearBeforeFill
            End Get
            Set
                Me._clearBeforeFill = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitAdapter()
            Me._adapter = New Global.Oracle.DataAccess.Client.OracleDataAdapter()
            Dim tableMapping As Global.System.Data.Common.DataTableMapping = New Global.System.Data.Common.DataTableMapping()
            tableMapping.SourceTable = "Table"
            tableMapping.DataSetTable = "TMT_OWNERS"
            tableMapping.ColumnMappings.Add("OWN_ID", "OWN_ID")
            tableMapping.ColumnMappings.Add("OWN_UID", "OWN_UID")
            tableMapping.ColumnMappings.Add("OWN_NAME", "OWN_NAME")
            tableMapping.ColumnMappings.Add("OWN_STATE", "OWN_STATE")
            tableMapping.ColumnMappings.Add("OWN_PCL", "OWN_PCL")
            tableMapping.ColumnMappings.Add("OWN_EMAIL", "OWN_EMAIL")
            tableMapping.ColumnMappings.Add("OWN_PHONE1", "OWN_PHONE1")
            tableMapping.ColumnMappings.Add("OWN_PHONE2", "OWN_PHONE2")
            tableMapping.ColumnMappings.Add("OWN_ADDRESS", "OWN_ADDRESS")
            tableMapping.ColumnMappings.Add("OWN_CONTACT", "OWN_CONTACT")
            tableMapping.ColumnMappings.Add("OWN_CITY_ID", "OWN_CITY_ID")
            tableMapping.ColumnMappings.Add("OWN_CREATED_BY", "OWN_CREATED_BY")
            tableMapping.ColumnMappings.Add("OWN_CREATED_ON", "OWN_CREATED_ON")
            tableMapping.ColumnMappings.Add("OWN_MODIFIED_BY", "OWN_MODIFIED_BY")
            tableMapping.ColumnMappings.Add("OWN_MODIFIED_ON", "OWN_MODIFIED_ON")
            tableMapping.ColumnMappings.Add("OWN_VERSION", "OWN_VERSION")
            tableMapping.ColumnMappings.Add("OWN_DELETED", "OWN_DELETED")
            tableMapping.ColumnMappings.Add("OWN_CODE", "OWN_CODE")
            tableMapping.ColumnMappings.Add("OWN_EAN13", "OWN_EAN13")
            tableMapping.ColumnMappings.Add("OWN_LOGO", "OWN_LOGO")
            Me._adapter.TableMappings.Add(tableMapping)
            Me._adapter.DeleteCommand = New Global.Oracle.DataAccess.Client.OracleCommand()
            Me._adapter.DeleteCommand.Connection = Me.Connection
            Me._adapter.DeleteCommand.CommandText = "DELETE FROM ""DALVODEX"".""TMT_OWNERS"" WHERE ((""OWN_ID"" = :Original_OWN_ID) AND (""OW"& _ 
                "N_UID"" = :Original_OWN_UID) AND (""OWN_NAME"" = :Original_OWN_NAME) AND (""OWN_ST"& _ 
                "ATE"" = :Original_OWN_STATE) AND ((:IsNull_OWN_PCL = 1 AND ""OWN_PCL"" IS NULL) OR"& _ 
                " (""OWN_PCL"" = :Original_OWN_PCL)) AND ((:IsNull_OWN_EMAIL = 1 AND ""OWN_EMAIL"" "& _ 
                "IS NULL) OR (""OWN_EMAIL"" = :Original_OWN_EMAIL)) AND ((:IsNull_OWN_PHONE1 = 1 A"& _ 
                "ND ""OWN_PHONE1"" IS NULL) OR (""OWN_PHONE1"" = :Original_OWN_PHONE1)) AND ((:IsNu"& _ 
                "ll_OWN_PHONE2 = 1 AND ""OWN_PHONE2"" IS NULL) OR (""OWN_PHONE2"" = :Original_OWN_P"& _ 
                "HONE2)) AND (""OWN_ADDRESS"" = :Original_OWN_ADDRESS) AND ((:IsNull_OWN_CONTACT = "& _ 
                "1 AND ""OWN_CONTACT"" IS NULL) OR (""OWN_CONTACT"" = :Original_OWN_CONTACT)) AND ("& _ 
                """OWN_CITY_ID"" = :Original_OWN_CITY_ID) AND (""OWN_CREATED_BY"" = :Original_OWN_C"& _ 
                "REATED_BY) AND (""OWN_CREATED_ON"" = :Original_OWN_CREATED_ON) AND (""OWN_MODIFIE"& _ 
                "D_BY"" = :Original_OWN_MODIFIED_BY) AND (""OWN_MODIFIED_ON"" = :Original_OWN_MODIF"& _ 
                "IED_ON) AND (""OWN_VERSION"" = :Original_OWN_VERSION) AND (""OWN_DELETED"" = :Orig"& _ 
                "inal_OWN_DELETED) AND ((:IsNull_OWN_CODE = 1 AND ""OWN_CODE"" IS NULL) OR (""OWN_C"& _ 
                "ODE"" = :Original_OWN_CODE)) AND ((:IsNull_OWN_EAN13 = 1 AND ""OWN_EAN13"" IS NULL"& _ 
                ") OR (""OWN_EAN13"" = :Original_OWN_EAN13)))"
            Me._adapter.DeleteCommand.CommandType = Global.System.Data.CommandType.Text
            Dim param As Global.Oracle.DataAccess.Client.OracleParameter = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_ID"
            param.DbType = Global.System.Data.DbType.Int64
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int64
            param.IsNullable = true
            param.SourceColumn = "OWN_ID"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_UID"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_UID"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_NAME"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_NAME"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_STATE"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_STATE"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "IsNull_OWN_PCL"
            param.DbType = Global.System.Data.DbType.Int32
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int32
            param.IsNullable = true
            param.SourceColumn = "OWN_PCL"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            param.SourceColumnNullMapping = true
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_PCL"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_PCL"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "IsNull_OWN_EMAIL"
            param.DbType = Global.System.Data.DbType.Int32
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int32
            param.IsNullable = true
            param.SourceColumn = "OWN_EMAIL"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            param.SourceColumnNullMapping = true
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_EMAIL"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_EMAIL"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "IsNull_OWN_PHONE1"
            param.DbType = Global.System.Data.DbType.Int32
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int32
            param.IsNullable = true
            param.SourceColumn = "OWN_PHONE1"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            param.SourceColumnNullMapping = true
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_PHONE1"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_PHONE1"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "IsNull_OWN_PHONE2"
            param.DbType = Global.System.Data.DbType.Int32
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int32
            param.IsNullable = true
            param.SourceColumn = "OWN_PHONE2"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            param.SourceColumnNullMapping = true
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_PHONE2"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_PHONE2"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_ADDRESS"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_ADDRESS"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "IsNull_OWN_CONTACT"
            param.DbType = Global.System.Data.DbType.Int32
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int32
            param.IsNullable = true
            param.SourceColumn = "OWN_CONTACT"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            param.SourceColumnNullMapping = true
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_CONTACT"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_CONTACT"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_CITY_ID"
            param.DbType = Global.System.Data.DbType.Int64
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int64
            param.IsNullable = true
            param.SourceColumn = "OWN_CITY_ID"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_CREATED_BY"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_CREATED_BY"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_CREATED_ON"
            param.DbType = Global.System.Data.DbType.[Date]
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.[Date]
            param.IsNullable = true
            param.SourceColumn = "OWN_CREATED_ON"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_MODIFIED_BY"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_MODIFIED_BY"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_MODIFIED_ON"
            param.DbType = Global.System.Data.DbType.[Date]
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.[Date]
            param.IsNullable = true
            param.SourceColumn = "OWN_MODIFIED_ON"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_VERSION"
            param.DbType = Global.System.Data.DbType.Int64
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int64
            param.IsNullable = true
            param.SourceColumn = "OWN_VERSION"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_DELETED"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_DELETED"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "IsNull_OWN_CODE"
            param.DbType = Global.System.Data.DbType.Int32
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int32
            param.IsNullable = true
            param.SourceColumn = "OWN_CODE"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            param.SourceColumnNullMapping = true
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_CODE"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_CODE"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "IsNull_OWN_EAN13"
            param.DbType = Global.System.Data.DbType.Int32
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int32
            param.IsNullable = true
            param.SourceColumn = "OWN_EAN13"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            param.SourceColumnNullMapping = true
            Me._adapter.DeleteCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_EAN13"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_EAN13"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.DeleteCommand.Parameters.Add(param)
            Me._adapter.InsertCommand = New Global.Oracle.DataAccess.Client.OracleCommand()
            Me._adapter.InsertCommand.Connection = Me.Connection
            Me._adapter.InsertCommand.CommandText = "INSERT INTO ""DALVODEX"".""TMT_OWNERS"" (""OWN_ID"", ""OWN_UID"", ""OWN_NAME"", ""OWN_STATE"", ""O"& _ 
                "WN_PCL"", ""OWN_EMAIL"", ""OWN_PHONE1"", ""OWN_PHONE2"", ""OWN_ADDRESS"", ""OWN_CONTACT"""& _ 
                ", ""OWN_CITY_ID"", ""OWN_CREATED_BY"", ""OWN_CREATED_ON"", ""OWN_MODIFIED_BY"", ""OWN_"& _ 
                "MODIFIED_ON"", ""OWN_VERSION"", ""OWN_DELETED"", ""OWN_CODE"", ""OWN_EAN13"", ""OWN_LO"& _ 
                "GO"") VALUES (:OWN_ID, :OWN_UID, :OWN_NAME, :OWN_STATE, :OWN_PCL, :OWN_EMAIL, :OWN"& _ 
                "_PHONE1, :OWN_PHONE2, :OWN_ADDRESS, :OWN_CONTACT, :OWN_CITY_ID, :OWN_CREATED_BY, "& _ 
                ":OWN_CREATED_ON, :OWN_MODIFIED_BY, :OWN_MODIFIED_ON, :OWN_VERSION, :OWN_DELETED, "& _ 
                ":OWN_CODE, :OWN_EAN13, :OWN_LOGO)"
            Me._adapter.InsertCommand.CommandType = Global.System.Data.CommandType.Text
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_ID"
            param.DbType = Global.System.Data.DbType.Int64
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int64
            param.IsNullable = true
            param.SourceColumn = "OWN_ID"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_UID"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_UID"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_NAME"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_NAME"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_STATE"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_STATE"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_PCL"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_PCL"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_EMAIL"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_EMAIL"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_PHONE1"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_PHONE1"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_PHONE2"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_PHONE2"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_ADDRESS"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_ADDRESS"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_CONTACT"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_CONTACT"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_CITY_ID"
            param.DbType = Global.System.Data.DbType.Int64
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int64
            param.IsNullable = true
            param.SourceColumn = "OWN_CITY_ID"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_CREATED_BY"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_CREATED_BY"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_CREATED_ON"
            param.DbType = Global.System.Data.DbType.[Date]
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.[Date]
            param.IsNullable = true
            param.SourceColumn = "OWN_CREATED_ON"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_MODIFIED_BY"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_MODIFIED_BY"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_MODIFIED_ON"
            param.DbType = Global.System.Data.DbType.[Date]
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.[Date]
            param.IsNullable = true
            param.SourceColumn = "OWN_MODIFIED_ON"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_VERSION"
            param.DbType = Global.System.Data.DbType.Int64
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int64
            param.IsNullable = true
            param.SourceColumn = "OWN_VERSION"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_DELETED"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_DELETED"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_CODE"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_CODE"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_EAN13"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_EAN13"
            Me._adapter.InsertCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_LOGO"
            param.DbType = Global.System.Data.DbType.Object
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Blob
            param.IsNullable = true
            param.SourceColumn = "OWN_LOGO"
            Me._adapter.InsertCommand.Parameters.Add(param)
            Me._adapter.UpdateCommand = New Global.Oracle.DataAccess.Client.OracleCommand()
            Me._adapter.UpdateCommand.Connection = Me.Connection
            Me._adapter.UpdateCommand.CommandText = "UPDATE ""DALVODEX"".""TMT_OWNERS"" SET ""OWN_ID"" = :OWN_ID, ""OWN_UID"" = :OWN_UID, ""OW"& _ 
                "N_NAME"" = :OWN_NAME, ""OWN_STATE"" = :OWN_STATE, ""OWN_PCL"" = :OWN_PCL, ""OWN_EMAIL"""& _ 
                " = :OWN_EMAIL, ""OWN_PHONE1"" = :OWN_PHONE1, ""OWN_PHONE2"" = :OWN_PHONE2, ""OWN_ADD"& _ 
                "RESS"" = :OWN_ADDRESS, ""OWN_CONTACT"" = :OWN_CONTACT, ""OWN_CITY_ID"" = :OWN_CITY_"& _ 
                "ID, ""OWN_CREATED_BY"" = :OWN_CREATED_BY, ""OWN_CREATED_ON"" = :OWN_CREATED_ON, ""O"& _ 
                "WN_MODIFIED_BY"" = :OWN_MODIFIED_BY, ""OWN_MODIFIED_ON"" = :OWN_MODIFIED_ON, ""OWN_"& _ 
                "VERSION"" = :OWN_VERSION, ""OWN_DELETED"" = :OWN_DELETED, ""OWN_CODE"" = :OWN_CODE, "& _ 
                """OWN_EAN13"" = :OWN_EAN13, ""OWN_LOGO"" = :OWN_LOGO WHERE ((""OWN_ID"" = :Original_"& _ 
                "OWN_ID) AND (""OWN_UID"" = :Original_OWN_UID) AND (""OWN_NAME"" = :Original_OWN_NA"& _ 
                "ME) AND (""OWN_STATE"" = :Original_OWN_STATE) AND ((:IsNull_OWN_PCL = 1 AND ""OWN_"& _ 
                "PCL"" IS NULL) OR (""OWN_PCL"" = :Original_OWN_PCL)) AND ((:IsNull_OWN_EMAIL = 1 A"& _ 
                "ND ""OWN_EMAIL"" IS NULL) OR (""OWN_EMAIL"" = :Original_OWN_EMAIL)) AND ((:IsNull_O"& _ 
                "WN_PHONE1 = 1 AND ""OWN_PHONE1"" IS NULL) OR (""OWN_PHONE1"" = :Original_OWN_PHONE1"& _ 
                ")) AND ((:IsNull_OWN_PHONE2 = 1 AND ""OWN_PHONE2"" IS NULL) OR (""OWN_PHONE2"" = :O"& _ 
                "riginal_OWN_PHONE2)) AND (""OWN_ADDRESS"" = :Original_OWN_ADDRESS) AND ((:IsNull_"& _ 
                "OWN_CONTACT = 1 AND ""OWN_CONTACT"" IS NULL) OR (""OWN_CONTACT"" = :Original_OWN_CO"& _ 
                "NTACT)) AND (""OWN_CITY_ID"" = :Original_OWN_CITY_ID) AND (""OWN_CREATED_BY"" = :O"& _ 
                "riginal_OWN_CREATED_BY) AND (""OWN_CREATED_ON"" = :Original_OWN_CREATED_ON) AND ("& _ 
                """OWN_MODIFIED_BY"" = :Original_OWN_MODIFIED_BY) AND (""OWN_MODIFIED_ON"" = :Origin"& _ 
                "al_OWN_MODIFIED_ON) AND (""OWN_VERSION"" = :Original_OWN_VERSION) AND (""OWN_DELET"& _ 
                "ED"" = :Original_OWN_DELETED) AND ((:IsNull_OWN_CODE = 1 AND ""OWN_CODE"" IS NULL)"& _ 
                " OR (""OWN_CODE"" = :Original_OWN_CODE)) AND ((:IsNull_OWN_EAN13 = 1 AND ""OWN_EAN"& _ 
                "13"" IS NULL) OR (""OWN_EAN13"" = :Original_OWN_EAN13)))"
            Me._adapter.UpdateCommand.CommandType = Global.System.Data.CommandType.Text
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_ID"
            param.DbType = Global.System.Data.DbType.Int64
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int64
            param.IsNullable = true
            param.SourceColumn = "OWN_ID"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_UID"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_UID"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_NAME"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_NAME"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_STATE"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_STATE"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_PCL"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_PCL"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_EMAIL"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_EMAIL"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_PHONE1"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_PHONE1"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_PHONE2"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_PHONE2"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_ADDRESS"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_ADDRESS"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_CONTACT"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_CONTACT"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_CITY_ID"
            param.DbType = Global.System.Data.DbType.Int64
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int64
            param.IsNullable = true
            param.SourceColumn = "OWN_CITY_ID"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_CREATED_BY"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_CREATED_BY"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_CREATED_ON"
            param.DbType = Global.System.Data.DbType.[Date]
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.[Date]
            param.IsNullable = true
            param.SourceColumn = "OWN_CREATED_ON"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_MODIFIED_BY"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_MODIFIED_BY"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_MODIFIED_ON"
            param.DbType = Global.System.Data.DbType.[Date]
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.[Date]
            param.IsNullable = true
            param.SourceColumn = "OWN_MODIFIED_ON"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_VERSION"
            param.DbType = Global.System.Data.DbType.Int64
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int64
            param.IsNullable = true
            param.SourceColumn = "OWN_VERSION"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_DELETED"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_DELETED"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_CODE"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_CODE"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_EAN13"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_EAN13"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "OWN_LOGO"
            param.DbType = Global.System.Data.DbType.Object
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Blob
            param.IsNullable = true
            param.SourceColumn = "OWN_LOGO"
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_ID"
            param.DbType = Global.System.Data.DbType.Int64
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int64
            param.IsNullable = true
            param.SourceColumn = "OWN_ID"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_UID"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_UID"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_NAME"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_NAME"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_STATE"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_STATE"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "IsNull_OWN_PCL"
            param.DbType = Global.System.Data.DbType.Int32
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int32
            param.IsNullable = true
            param.SourceColumn = "OWN_PCL"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            param.SourceColumnNullMapping = true
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_PCL"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_PCL"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "IsNull_OWN_EMAIL"
            param.DbType = Global.System.Data.DbType.Int32
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int32
            param.IsNullable = true
            param.SourceColumn = "OWN_EMAIL"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            param.SourceColumnNullMapping = true
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_EMAIL"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_EMAIL"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "IsNull_OWN_PHONE1"
            param.DbType = Global.System.Data.DbType.Int32
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int32
            param.IsNullable = true
            param.SourceColumn = "OWN_PHONE1"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            param.SourceColumnNullMapping = true
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_PHONE1"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_PHONE1"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "IsNull_OWN_PHONE2"
            param.DbType = Global.System.Data.DbType.Int32
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int32
            param.IsNullable = true
            param.SourceColumn = "OWN_PHONE2"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            param.SourceColumnNullMapping = true
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_PHONE2"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_PHONE2"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_ADDRESS"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_ADDRESS"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "IsNull_OWN_CONTACT"
            param.DbType = Global.System.Data.DbType.Int32
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int32
            param.IsNullable = true
            param.SourceColumn = "OWN_CONTACT"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            param.SourceColumnNullMapping = true
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_CONTACT"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_CONTACT"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_CITY_ID"
            param.DbType = Global.System.Data.DbType.Int64
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int64
            param.IsNullable = true
            param.SourceColumn = "OWN_CITY_ID"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_CREATED_BY"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_CREATED_BY"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_CREATED_ON"
            param.DbType = Global.System.Data.DbType.[Date]
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.[Date]
            param.IsNullable = true
            param.SourceColumn = "OWN_CREATED_ON"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_MODIFIED_BY"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_MODIFIED_BY"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_MODIFIED_ON"
            param.DbType = Global.System.Data.DbType.[Date]
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.[Date]
            param.IsNullable = true
            param.SourceColumn = "OWN_MODIFIED_ON"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_VERSION"
            param.DbType = Global.System.Data.DbType.Int64
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int64
            param.IsNullable = true
            param.SourceColumn = "OWN_VERSION"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_DELETED"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_DELETED"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "IsNull_OWN_CODE"
            param.DbType = Global.System.Data.DbType.Int32
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int32
            param.IsNullable = true
            param.SourceColumn = "OWN_CODE"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            param.SourceColumnNullMapping = true
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_CODE"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_CODE"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "IsNull_OWN_EAN13"
            param.DbType = Global.System.Data.DbType.Int32
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Int32
            param.IsNullable = true
            param.SourceColumn = "OWN_EAN13"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            param.SourceColumnNullMapping = true
            Me._adapter.UpdateCommand.Parameters.Add(param)
            param = New Global.Oracle.DataAccess.Client.OracleParameter()
            param.ParameterName = "Original_OWN_EAN13"
            param.OracleDbTypeEx = Global.Oracle.DataAccess.Client.OracleDbType.Varchar2
            param.IsNullable = true
            param.SourceColumn = "OWN_EAN13"
            param.SourceVersion = Global.System.Data.DataRowVersion.Original
            Me._adapter.UpdateCommand.Parameters.Add(param)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitConnection()
            Me._connection = New Global.Oracle.DataAccess.Client.OracleConnection()
            Me._connection.ConnectionString = Global.PRIVEREL.My.MySettings.Default.Report
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0")>  _
        Private Sub InitCommandCollection()
            Me._commandCollection = New Global.Oracle.DataAccess.Client.OracleCommand(0) {}
            Me._commandCollection(0) = New Global.Oracle.DataAccess.Client.OracleCommand()
            Me._commandCollection(0).Connection = Me.Connection
            Me._commandCollection(0).CommandText = "SELECT OWN_ID, OWN_UID, OWN_NAME, OWN_STATE, OWN_PCL, OWN_EMAIL, OWN_PHONE1, OWN_P"& _ 
                "HONE2, OWN_ADDRESS, OWN_CONTACT, OWN_CITY_ID, OWN_CREATED_BY, OWN_CREATED_ON, OWN"& _ 
                "_MODIFIED_BY, OWN_MODIFIED_ON, OWN_VERSION, OWN_DELETED, OWN_CODE, OWN_EAN13, OWN"& _ 
                "_LOGO FROM DALVODEX.TMT_OWNERS"
            Me._commandCollection(0).CommandType = Global.System.Data.CommandType.Text
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Fill, true)>  _
        Public Overridable Overloads Function Fill(ByVal dataTable As DataSet2.TMT_OWNERSDataTable) As Integer
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            If (Me.ClearBeforeFill = true) Then
                dataTable.Clear
            End If
            Dim returnValue As Integer = Me.Adapter.Fill(dataTable)
            Return returnValue
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.[Select], true)>  _
        Public Overridable Overloads Function GetData() As DataSet2.TMT_OWNERSDataTable
            Me.Adapter.SelectCommand = Me.CommandCollection(0)
            Dim dataTable As DataSet2.TMT_OWNERSDataTable = New DataSet2.TMT_OWNERSDataTable()
            Me.Adapter.Fill(dataTable)
            Return dataTable
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overridable Overloads Function Update(ByVal dataTable As DataSet2.TMT_OWNERSDataTable) As Integer
            Return Me.Adapter.Update(dataTable)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overridable Overloads Function Update(ByVal dataSet As DataSet2) As Integer
            Return Me.Adapter.Update(dataSet, "TMT_OWNERS")
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overridable Overloads Function Update(ByVal dataRow As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(New Global.System.Data.DataRow() {dataRow})
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter")>  _
        Public Overridable Overloads Function Update(ByVal dataRows() As Global.System.Data.DataRow) As Integer
            Return Me.Adapter.Update(dataRows)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Delete, true)>  _
        Public Overridable Overloads Function Delete(ByVal Original_OWN_ID As Long, ByVal Original_OWN_UID As String, ByVal Original_OWN_NAME As String, ByVal Original_OWN_STATE As String, ByVal Original_OWN_PCL As String, ByVal Original_OWN_EMAIL As String, ByVal Original_OWN_PHONE1 As String, ByVal Original_OWN_PHONE2 As String, ByVal Original_OWN_ADDRESS As String, ByVal Original_OWN_CONTACT As String, ByVal Original_OWN_CITY_ID As Long, ByVal Original_OWN_CREATED_BY As String, ByVal Original_OWN_CREATED_ON As Date, ByVal Original_OWN_MODIFIED_BY As String, ByVal Original_OWN_MODIFIED_ON As Date, ByVal Original_OWN_VERSION As Long, ByVal Original_OWN_DELETED As String, ByVal Original_OWN_CODE As String, ByVal Original_OWN_EAN13 As String) As Integer
            Me.Adapter.DeleteCommand.Parameters(0).Value = CType(Original_OWN_ID,Long)
            If (Original_OWN_UID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OWN_UID")
            Else
                Me.Adapter.DeleteCommand.Parameters(1).Value = CType(Original_OWN_UID,String)
            End If
            If (Original_OWN_NAME Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OWN_NAME")
            Else
                Me.Adapter.DeleteCommand.Parameters(2).Value = CType(Original_OWN_NAME,String)
            End If
            If (Original_OWN_STATE Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OWN_STATE")
            Else
                Me.Adapter.DeleteCommand.Parameters(3).Value = CType(Original_OWN_STATE,String)
            End If
            If (Original_OWN_PCL Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(4).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(5).Value = CType(Original_OWN_PCL,String)
            End If
            If (Original_OWN_EMAIL Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(6).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(7).Value = CType(Original_OWN_EMAIL,String)
            End If
            If (Original_OWN_PHONE1 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(8).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(9).Value = CType(Original_OWN_PHONE1,String)
            End If
            If (Original_OWN_PHONE2 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(11).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(10).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(11).Value = CType(Original_OWN_PHONE2,String)
            End If
            If (Original_OWN_ADDRESS Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OWN_ADDRESS")
            Else
                Me.Adapter.DeleteCommand.Parameters(12).Value = CType(Original_OWN_ADDRESS,String)
            End If
            If (Original_OWN_CONTACT Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(13).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(14).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(13).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(14).Value = CType(Original_OWN_CONTACT,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(15).Value = CType(Original_OWN_CITY_ID,Long)
            If (Original_OWN_CREATED_BY Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OWN_CREATED_BY")
            Else
                Me.Adapter.DeleteCommand.Parameters(16).Value = CType(Original_OWN_CREATED_BY,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(17).Value = CType(Original_OWN_CREATED_ON,Date)
            If (Original_OWN_MODIFIED_BY Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OWN_MODIFIED_BY")
            Else
                Me.Adapter.DeleteCommand.Parameters(18).Value = CType(Original_OWN_MODIFIED_BY,String)
            End If
            Me.Adapter.DeleteCommand.Parameters(19).Value = CType(Original_OWN_MODIFIED_ON,Date)
            Me.Adapter.DeleteCommand.Parameters(20).Value = CType(Original_OWN_VERSION,Long)
            If (Original_OWN_DELETED Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OWN_DELETED")
            Else
                Me.Adapter.DeleteCommand.Parameters(21).Value = CType(Original_OWN_DELETED,String)
            End If
            If (Original_OWN_CODE Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(22).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(23).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(22).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(23).Value = CType(Original_OWN_CODE,String)
            End If
            If (Original_OWN_EAN13 Is Nothing) Then
                Me.Adapter.DeleteCommand.Parameters(24).Value = CType(1,Object)
                Me.Adapter.DeleteCommand.Parameters(25).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.DeleteCommand.Parameters(24).Value = CType(0,Object)
                Me.Adapter.DeleteCommand.Parameters(25).Value = CType(Original_OWN_EAN13,String)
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Insert, true)>  _
        Public Overridable Overloads Function Insert(ByVal OWN_ID As Long, ByVal OWN_UID As String, ByVal OWN_NAME As String, ByVal OWN_STATE As String, ByVal OWN_PCL As String, ByVal OWN_EMAIL As String, ByVal OWN_PHONE1 As String, ByVal OWN_PHONE2 As String, ByVal OWN_ADDRESS As String, ByVal OWN_CONTACT As String, ByVal OWN_CITY_ID As Long, ByVal OWN_CREATED_BY As String, ByVal OWN_CREATED_ON As Date, ByVal OWN_MODIFIED_BY As String, ByVal OWN_MODIFIED_ON As Date, ByVal OWN_VERSION As Long, ByVal OWN_DELETED As String, ByVal OWN_CODE As String, ByVal OWN_EAN13 As String, ByVal OWN_LOGO As Object) As Integer
            Me.Adapter.InsertCommand.Parameters(0).Value = CType(OWN_ID,Long)
            If (OWN_UID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OWN_UID")
            Else
                Me.Adapter.InsertCommand.Parameters(1).Value = CType(OWN_UID,String)
            End If
            If (OWN_NAME Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OWN_NAME")
            Else
                Me.Adapter.InsertCommand.Parameters(2).Value = CType(OWN_NAME,String)
            End If
            If (OWN_STATE Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OWN_STATE")
            Else
                Me.Adapter.InsertCommand.Parameters(3).Value = CType(OWN_STATE,String)
            End If
            If (OWN_PCL Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(4).Value = CType(OWN_PCL,String)
            End If
            If (OWN_EMAIL Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(5).Value = CType(OWN_EMAIL,String)
            End If
            If (OWN_PHONE1 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(6).Value = CType(OWN_PHONE1,String)
            End If
            If (OWN_PHONE2 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(7).Value = CType(OWN_PHONE2,String)
            End If
            If (OWN_ADDRESS Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OWN_ADDRESS")
            Else
                Me.Adapter.InsertCommand.Parameters(8).Value = CType(OWN_ADDRESS,String)
            End If
            If (OWN_CONTACT Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(9).Value = CType(OWN_CONTACT,String)
            End If
            Me.Adapter.InsertCommand.Parameters(10).Value = CType(OWN_CITY_ID,Long)
            If (OWN_CREATED_BY Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OWN_CREATED_BY")
            Else
                Me.Adapter.InsertCommand.Parameters(11).Value = CType(OWN_CREATED_BY,String)
            End If
            Me.Adapter.InsertCommand.Parameters(12).Value = CType(OWN_CREATED_ON,Date)
            If (OWN_MODIFIED_BY Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OWN_MODIFIED_BY")
            Else
                Me.Adapter.InsertCommand.Parameters(13).Value = CType(OWN_MODIFIED_BY,String)
            End If
            Me.Adapter.InsertCommand.Parameters(14).Value = CType(OWN_MODIFIED_ON,Date)
            Me.Adapter.InsertCommand.Parameters(15).Value = CType(OWN_VERSION,Long)
            If (OWN_DELETED Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OWN_DELETED")
            Else
                Me.Adapter.InsertCommand.Parameters(16).Value = CType(OWN_DELETED,String)
            End If
            If (OWN_CODE Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(17).Value = CType(OWN_CODE,String)
            End If
            If (OWN_EAN13 Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(18).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(18).Value = CType(OWN_EAN13,String)
            End If
            If (OWN_LOGO Is Nothing) Then
                Me.Adapter.InsertCommand.Parameters(19).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.InsertCommand.Parameters(19).Value = CType(OWN_LOGO,Object)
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
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overridable Overloads Function Update(ByVal OWN_ID As Long, ByVal OWN_UID As String, ByVal OWN_NAME As String, ByVal OWN_STATE As String, ByVal OWN_PCL As String, ByVal OWN_EMAIL As String, ByVal OWN_PHONE1 As String, ByVal OWN_PHONE2 As String, ByVal OWN_ADDRESS As String, ByVal OWN_CONTACT As String, ByVal OWN_CITY_ID As Long, ByVal OWN_CREATED_BY As String, ByVal OWN_CREATED_ON As Date, ByVal OWN_MODIFIED_BY As String, ByVal OWN_MODIFIED_ON As Date, ByVal OWN_VERSION As Long, ByVal OWN_DELETED As String, ByVal OWN_CODE As String, ByVal OWN_EAN13 As String, ByVal OWN_LOGO As Object, ByVal Original_OWN_ID As Long, ByVal Original_OWN_UID As String, ByVal Original_OWN_NAME As String, ByVal Original_OWN_STATE As String, ByVal Original_OWN_PCL As String, ByVal Original_OWN_EMAIL As String, ByVal Original_OWN_PHONE1 As String, ByVal Original_OWN_PHONE2 As String, ByVal Original_OWN_ADDRESS As String, ByVal Original_OWN_CONTACT As String, ByVal Original_OWN_CITY_ID As Long, ByVal Original_OWN_CREATED_BY As String, ByVal Original_OWN_CREATED_ON As Date, ByVal Original_OWN_MODIFIED_BY As String, ByVal Original_OWN_MODIFIED_ON As Date, ByVal Original_OWN_VERSION As Long, ByVal Original_OWN_DELETED As String, ByVal Original_OWN_CODE As String, ByVal Original_OWN_EAN13 As String) As Integer
            Me.Adapter.UpdateCommand.Parameters(0).Value = CType(OWN_ID,Long)
            If (OWN_UID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OWN_UID")
            Else
                Me.Adapter.UpdateCommand.Parameters(1).Value = CType(OWN_UID,String)
            End If
            If (OWN_NAME Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OWN_NAME")
            Else
                Me.Adapter.UpdateCommand.Parameters(2).Value = CType(OWN_NAME,String)
            End If
            If (OWN_STATE Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OWN_STATE")
            Else
                Me.Adapter.UpdateCommand.Parameters(3).Value = CType(OWN_STATE,String)
            End If
            If (OWN_PCL Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(4).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(4).Value = CType(OWN_PCL,String)
            End If
            If (OWN_EMAIL Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(5).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(5).Value = CType(OWN_EMAIL,String)
            End If
            If (OWN_PHONE1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(6).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(6).Value = CType(OWN_PHONE1,String)
            End If
            If (OWN_PHONE2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(7).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(7).Value = CType(OWN_PHONE2,String)
            End If
            If (OWN_ADDRESS Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OWN_ADDRESS")
            Else
                Me.Adapter.UpdateCommand.Parameters(8).Value = CType(OWN_ADDRESS,String)
            End If
            If (OWN_CONTACT Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(9).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(9).Value = CType(OWN_CONTACT,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(10).Value = CType(OWN_CITY_ID,Long)
            If (OWN_CREATED_BY Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OWN_CREATED_BY")
            Else
                Me.Adapter.UpdateCommand.Parameters(11).Value = CType(OWN_CREATED_BY,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(12).Value = CType(OWN_CREATED_ON,Date)
            If (OWN_MODIFIED_BY Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OWN_MODIFIED_BY")
            Else
                Me.Adapter.UpdateCommand.Parameters(13).Value = CType(OWN_MODIFIED_BY,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(14).Value = CType(OWN_MODIFIED_ON,Date)
            Me.Adapter.UpdateCommand.Parameters(15).Value = CType(OWN_VERSION,Long)
            If (OWN_DELETED Is Nothing) Then
                Throw New Global.System.ArgumentNullException("OWN_DELETED")
            Else
                Me.Adapter.UpdateCommand.Parameters(16).Value = CType(OWN_DELETED,String)
            End If
            If (OWN_CODE Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(17).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(17).Value = CType(OWN_CODE,String)
            End If
            If (OWN_EAN13 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(18).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(18).Value = CType(OWN_EAN13,String)
            End If
            If (OWN_LOGO Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(19).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(19).Value = CType(OWN_LOGO,Object)
            End If
            Me.Adapter.UpdateCommand.Parameters(20).Value = CType(Original_OWN_ID,Long)
            If (Original_OWN_UID Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OWN_UID")
            Else
                Me.Adapter.UpdateCommand.Parameters(21).Value = CType(Original_OWN_UID,String)
            End If
            If (Original_OWN_NAME Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OWN_NAME")
            Else
                Me.Adapter.UpdateCommand.Parameters(22).Value = CType(Original_OWN_NAME,String)
            End If
            If (Original_OWN_STATE Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OWN_STATE")
            Else
                Me.Adapter.UpdateCommand.Parameters(23).Value = CType(Original_OWN_STATE,String)
            End If
            If (Original_OWN_PCL Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(25).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(24).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(25).Value = CType(Original_OWN_PCL,String)
            End If
            If (Original_OWN_EMAIL Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(26).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(27).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(26).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(27).Value = CType(Original_OWN_EMAIL,String)
            End If
            If (Original_OWN_PHONE1 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(28).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(29).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(28).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(29).Value = CType(Original_OWN_PHONE1,String)
            End If
            If (Original_OWN_PHONE2 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(30).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(31).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(30).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(31).Value = CType(Original_OWN_PHONE2,String)
            End If
            If (Original_OWN_ADDRESS Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OWN_ADDRESS")
            Else
                Me.Adapter.UpdateCommand.Parameters(32).Value = CType(Original_OWN_ADDRESS,String)
            End If
            If (Original_OWN_CONTACT Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(33).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(34).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(33).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(34).Value = CType(Original_OWN_CONTACT,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(35).Value = CType(Original_OWN_CITY_ID,Long)
            If (Original_OWN_CREATED_BY Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OWN_CREATED_BY")
            Else
                Me.Adapter.UpdateCommand.Parameters(36).Value = CType(Original_OWN_CREATED_BY,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(37).Value = CType(Original_OWN_CREATED_ON,Date)
            If (Original_OWN_MODIFIED_BY Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OWN_MODIFIED_BY")
            Else
                Me.Adapter.UpdateCommand.Parameters(38).Value = CType(Original_OWN_MODIFIED_BY,String)
            End If
            Me.Adapter.UpdateCommand.Parameters(39).Value = CType(Original_OWN_MODIFIED_ON,Date)
            Me.Adapter.UpdateCommand.Parameters(40).Value = CType(Original_OWN_VERSION,Long)
            If (Original_OWN_DELETED Is Nothing) Then
                Throw New Global.System.ArgumentNullException("Original_OWN_DELETED")
            Else
                Me.Adapter.UpdateCommand.Parameters(41).Value = CType(Original_OWN_DELETED,String)
            End If
            If (Original_OWN_CODE Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(42).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(43).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(42).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(43).Value = CType(Original_OWN_CODE,String)
            End If
            If (Original_OWN_EAN13 Is Nothing) Then
                Me.Adapter.UpdateCommand.Parameters(44).Value = CType(1,Object)
                Me.Adapter.UpdateCommand.Parameters(45).Value = Global.System.DBNull.Value
            Else
                Me.Adapter.UpdateCommand.Parameters(44).Value = CType(0,Object)
                Me.Adapter.UpdateCommand.Parameters(45).Value = CType(Original_OWN_EAN13,String)
            End If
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
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "4.0.0.0"),  _
         Global.System.ComponentModel.Design.HelpKeywordAttribute("vs.data.TableAdapter"),  _
         Global.System.ComponentModel.DataObjectMethodAttribute(Global.System.ComponentModel.DataObjectMethodType.Update, true)>  _
        Public Overridable Overloads Function Update(ByVal OWN_UID As String, ByVal OWN_NAME As String, ByVal OWN_STATE As String, ByVal OWN_PCL As String, ByVal OWN_EMAIL As String, ByVal OWN_PHONE1 As String, ByVal OWN_PHONE2 As String, ByVal OWN_ADDRESS As String, ByVal OWN_CONTACT As String, ByVal OWN_CITY_ID As Long, ByVal OWN_CREATED_BY As String, ByVal OWN_CREATED_ON As Date, ByVal OWN_MODIFIED_BY As String, ByVal OWN_MODIFIED_ON As Date, ByVal OWN_VERSION As Long, ByVal OWN_DELETED As String, ByVal OWN_CODE As String, ByVal OWN_EAN13 As String, ByVal OWN_LOGO As Object, ByVal Original_OWN_ID As Long, ByVal Original_OWN_UID As String, ByVal Original_OWN_NAME As String, ByVal Original_OWN_STATE As String, ByVal Original_OWN_PCL As String, ByVal Original_OWN_EMAIL As String, ByVal Original_OWN_PHONE1 As String, ByVal Original_OWN_PHONE2 As String, ByVal Original_OWN_ADDRESS As String, ByVal Original_OWN_CONTACT As String, ByVal Original_OWN_CITY_ID As Long, ByVal Original_OWN_CREATED_BY As String, ByVal Original_OWN_CREATED_ON As Date, ByVal Original_OWN_MODIFIED_BY As String, ByVal Original_OWN_MODIFIED_ON As Date, ByVal Original_OWN_VERSION As Long, ByVal Original_OWN_DELETED As String, ByVal Original_OWN_CODE As String, ByVal Original_OWN_EAN13 As String) As Integer
            Return Me.Update(Original_OWN_ID, OWN_UID, OWN_NAME, OWN_STATE, OWN_PCL, OWN_EMAIL, OWN_PHONE1, OWN_PHONE2, OWN_ADDRESS, OWN_CONTACT, OWN_CITY_ID, OWN_CREATED_BY, OWN_CREATED_ON, OWN_MODIFIED_BY, OWN_MODIFIED_ON, OWN_VERSION, OWN_DELETED, OWN_CODE, OWN_EAN13, OWN_LOGO, Original_OWN_ID, Original_OWN_UID, Original_OWN_NAME, Original_OWN_STATE, Original_OWN_PCL, Original_OWN_EMAIL, Original_OWN_PHONE1, Original_OWN_PHONE2, Original_OWN_ADDRESS, Original_OWN_CONTACT, Original_OWN_CITY_ID, Original_OWN_CREATED_BY, Original_OWN_CREATED_ON, Original_OWN_MODIFIED_BY, Original_OWN_MODIFIED_ON, Original_OWN_VERSION, Original_OWN_DELETED, Original_OWN_CODE, Original_OWN_EAN13)
        End Function
    End Class
    
End Namespace
