Imports System.ComponentModel
Imports System.Configuration
Imports System.Data.Common

''' <summary>
''' A table of the materials databases: ID is the key that the database numbers (new rows count
''' down from -1 until the database gives them their number); the other columns are added by
''' each table as the database holds them.
''' </summary>
Public MustInherit Class DatabazeTable
    Inherits DataTable

    Protected Sub New(tableName As String)
        MyBase.New(tableName)
        Dim id = Columns.Add("ID", GetType(Integer))
        id.AutoIncrement = True
        id.AutoIncrementSeed = -1
        id.AutoIncrementStep = -1
        PrimaryKey = {id}
    End Sub

    Protected Sub AddColumns(type As Type, ParamArray names() As String)
        For Each name In names
            Columns.Add(name, type)
        Next
    End Sub
End Class

''' <summary>
''' Reads and writes one table of a materials database. Connection, commands, data adapter and
''' command builder come from the ADO.NET provider that the configured connection string names
''' (providerName in the config; Jet through System.Data.OleDb where none is configured), so the
''' same adapter runs on any provider. The connection string is the one My.Settings holds at the
''' time the connection is made, as MDIParent1.New rewrites it for the culture's file.
''' </summary>
Public MustInherit Class TableAdapterBase
    Inherits Component

    Private ReadOnly _settingName As String
    Private _factory As DbProviderFactory
    Private _connection As DbConnection
    Private _transaction As DbTransaction
    Private _adapter As DbDataAdapter
    Private _builder As DbCommandBuilder
    ''' <summary>The table as the database and the DataSet name it.</summary>
    Friend ReadOnly TableName As String
    Private ReadOnly _selectText As String

    Public Property ClearBeforeFill As Boolean = True

    Protected Sub New(settingName As String, table As DataTable)
        _settingName = settingName
        TableName = table.TableName
        _selectText = "SELECT " & String.Join(", ", From c As DataColumn In table.Columns Select "[" & c.ColumnName & "]") & " FROM [" & TableName & "]"
    End Sub

    Private ReadOnly Property Factory As DbProviderFactory
        Get
            If _factory Is Nothing Then
                Dim configured = ConfigurationManager.ConnectionStrings("Bratemex.My.MySettings." & _settingName)
                _factory = DbProviderFactories.GetFactory(If(configured Is Nothing, "System.Data.OleDb", configured.ProviderName))
            End If
            Return _factory
        End Get
    End Property

    Friend Property Connection As DbConnection
        Get
            If _connection Is Nothing Then
                _connection = Factory.CreateConnection()
                _connection.ConnectionString = CStr(My.Settings(_settingName))
            End If
            Return _connection
        End Get
        Set(value As DbConnection)
            _connection = value
            For Each c In Commands()
                c.Connection = value
            Next
        End Set
    End Property

    Friend Property Transaction As DbTransaction
        Get
            Return _transaction
        End Get
        Set(value As DbTransaction)
            _transaction = value
            For Each c In Commands()
                c.Transaction = value
            Next
        End Set
    End Property

    Friend ReadOnly Property Adapter As DbDataAdapter
        Get
            If _adapter Is Nothing Then
                _adapter = Factory.CreateDataAdapter()
                _adapter.SelectCommand = Factory.CreateCommand()
                _adapter.SelectCommand.CommandText = _selectText
                _adapter.SelectCommand.Connection = Connection
                _adapter.SelectCommand.Transaction = _transaction
            End If
            Return _adapter
        End Get
    End Property

    Private Function Commands() As IEnumerable(Of DbCommand)
        If _adapter Is Nothing Then Return {}
        Return From c In {_adapter.SelectCommand, _adapter.InsertCommand, _adapter.UpdateCommand, _adapter.DeleteCommand} Where c IsNot Nothing
    End Function

    Protected Function FillTable(dataTable As DataTable) As Integer
        If ClearBeforeFill Then dataTable.Clear()
        Return Adapter.Fill(dataTable)
    End Function

    ''' <summary>
    ''' Writes the rows' changes. The command builder makes the INSERT, UPDATE and DELETE the first
    ''' time, with the rows' values as parameters and the key alone in the WHERE clause.
    ''' </summary>
    Friend Function Update(rows() As DataRow) As Integer
        If _builder Is Nothing Then
            _builder = Factory.CreateCommandBuilder()
            _builder.QuotePrefix = "["
            _builder.QuoteSuffix = "]"
            _builder.ConflictOption = ConflictOption.OverwriteChanges
            _builder.DataAdapter = Adapter
            Adapter.InsertCommand = _builder.GetInsertCommand()
            Adapter.UpdateCommand = _builder.GetUpdateCommand()
            Adapter.DeleteCommand = _builder.GetDeleteCommand()
            Transaction = _transaction
        End If
        Return Adapter.Update(rows)
    End Function
End Class

''' <summary>A table adapter whose Fill takes its own typed table.</summary>
Public MustInherit Class TableAdapterBase(Of TTable As {DatabazeTable, New})
    Inherits TableAdapterBase

    Protected Sub New(settingName As String)
        MyBase.New(settingName, New TTable())
    End Sub

    Public Overridable Function Fill(dataTable As TTable) As Integer
        Return FillTable(dataTable)
    End Function
End Class

''' <summary>
''' Saves all changes of a DataSet through its table adapters in one transaction: inserted and
''' updated rows in the order UpdateOrder gives, then deleted rows. When a save fails, the
''' transaction is rolled back, the DataSet is restored (from a copy where
''' BackupDataSetBeforeUpdate is set) and the error is thrown on.
''' </summary>
Public MustInherit Class TableAdapterManagerBase
    Inherits Component

    Public Enum UpdateOrderOption
        InsertUpdateDelete = 0
        UpdateInsertDelete = 1
    End Enum

    Public Property UpdateOrder As UpdateOrderOption
    Public Property BackupDataSetBeforeUpdate As Boolean

    ''' <summary>The table adapters in the order their tables are saved; Nothing where none is set.</summary>
    Protected MustOverride Function TableAdapters() As TableAdapterBase()

    Protected Function UpdateDataSet(dataSet As DataSet) As Integer
        If dataSet Is Nothing Then Throw New ArgumentNullException("dataSet")
        If Not dataSet.HasChanges Then Return 0
        Dim adapters = (From a In TableAdapters() Where a IsNot Nothing).ToArray()
        If adapters.Length = 0 Then Throw New ApplicationException("TableAdapterManager contains no connection information. Set each TableAdapterManager TableAdapter property to a valid TableAdapter instance.")

        Dim workConnection = adapters(0).Connection
        Dim workConnOpened = False
        If (workConnection.State And ConnectionState.Broken) = ConnectionState.Broken Then workConnection.Close()
        If workConnection.State = ConnectionState.Closed Then
            workConnection.Open()
            workConnOpened = True
        End If
        Dim workTransaction = workConnection.BeginTransaction()
        Dim ownConnections = adapters.Select(Function(a) a.Connection).ToArray()
        Dim acceptedDuringUpdate = adapters.Select(Function(a) a.Adapter.AcceptChangesDuringUpdate).ToArray()
        Dim allAddedRows As New List(Of DataRow)
        Dim allChangedRows As New List(Of DataRow)
        Dim backupDataSet As DataSet = Nothing
        If BackupDataSetBeforeUpdate Then
            backupDataSet = New DataSet()
            backupDataSet.Merge(dataSet)
        End If
        Dim result = 0
        Try
            For Each a In adapters
                a.Connection = workConnection
                a.Transaction = workTransaction
                a.Adapter.AcceptChangesDuringUpdate = False
            Next
            If UpdateOrder = UpdateOrderOption.UpdateInsertDelete Then
                result += UpdateRows(dataSet, adapters, DataViewRowState.ModifiedCurrent, allChangedRows)
                result += UpdateRows(dataSet, adapters, DataViewRowState.Added, allAddedRows)
            Else
                result += UpdateRows(dataSet, adapters, DataViewRowState.Added, allAddedRows)
                result += UpdateRows(dataSet, adapters, DataViewRowState.ModifiedCurrent, allChangedRows)
            End If
            result += UpdateRows(dataSet, Enumerable.Reverse(adapters).ToArray(), DataViewRowState.Deleted, allChangedRows)
            workTransaction.Commit()
            For Each row In allAddedRows.Concat(allChangedRows).ToArray()
                row.AcceptChanges()
            Next
        Catch ex As Exception
            workTransaction.Rollback()
            If BackupDataSetBeforeUpdate Then
                dataSet.Clear()
                dataSet.Merge(backupDataSet)
            Else
                For Each row In allAddedRows
                    row.AcceptChanges()
                    row.SetAdded()
                Next
            End If
            Throw
        Finally
            If workConnOpened Then workConnection.Close()
            For i = 0 To adapters.Length - 1
                adapters(i).Connection = ownConnections(i)
                adapters(i).Transaction = Nothing
                adapters(i).Adapter.AcceptChangesDuringUpdate = acceptedDuringUpdate(i)
            Next
        End Try
        Return result
    End Function

    Private Shared Function UpdateRows(dataSet As DataSet, adapters() As TableAdapterBase, state As DataViewRowState, done As List(Of DataRow)) As Integer
        Dim result = 0
        For Each a In adapters
            Dim rows = dataSet.Tables(a.TableName).Select(Nothing, Nothing, state)
            If rows.Length > 0 Then
                result += a.Update(rows)
                done.AddRange(rows)
            End If
        Next
        Return result
    End Function
End Class
