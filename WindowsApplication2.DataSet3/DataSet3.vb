' A typed DataSet for one table, UserTable1, with the string columns Username and Password, plus
' typed table, row and event-argument classes over DataTable and DataRow. Construction either
' builds the schema in code through InitClass or, when deserializing, rebuilds it from an XML
' schema string and merges into it. Both paths leave tableUserTable1 and the table's column fields
' cached, and the typed row properties read through those cached columns. A handler reruns
' InitVars whenever a table or relation is removed, so the cached table field never keeps pointing
' at a detached table.
Option Strict Off
Option Explicit On

<System.Serializable(), _
 System.Diagnostics.DebuggerStepThrough(), _
 System.ComponentModel.DesignerCategory("code"), _
 System.ComponentModel.ToolboxItem(True)> _
Public Class DataSet3
    Inherits DataSet

    Public Sub New()
        MyBase.New()
        InitClass()
        ' Handlers are attached only after InitClass has added UserTable1, so building the default
        ' schema never reaches SchemaChanged.
        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
        AddHandler Tables.CollectionChanged, schemaChangedHandler
        AddHandler Relations.CollectionChanged, schemaChangedHandler
    End Sub

    Protected Sub New(ByVal info As Runtime.Serialization.SerializationInfo, _
      ByVal context As Runtime.Serialization.StreamingContext)
        ' Deserialization path: if the info carries an "XmlSchema" entry the schema is rebuilt
        ' from it, otherwise the in-code defaults are used; either way GetSerializationData then
        ' loads the remaining serialized content.
        MyBase.New()

        ' Get the XmlSchema as a string.
        Dim strSchema As String = _
          CType(info.GetValue("XmlSchema", GetType(System.String)), String)
        If strSchema IsNot Nothing Then
            ' Create a dataset variable with the same schema as this dataset.
            Dim ds As New DataSet
            ds.ReadXmlSchema(New System.Xml.XmlTextReader(New IO.StringReader(strSchema)))

            ' Add the new dataset's tables, columns and constraints
            ' to this dataset.
            If ds.Tables("UserTable1") IsNot Nothing Then Tables.Add(New UserTable1DataTable(ds.Tables("UserTable1")))

            Me.DataSetName = ds.DataSetName
            Me.Prefix = ds.Prefix
            Me.Namespace = ds.Namespace
            Me.Locale = ds.Locale
            Me.CaseSensitive = ds.CaseSensitive
            Me.EnforceConstraints = ds.EnforceConstraints
            ' MissingSchemaAction.Add brings in any columns, and any tables other than UserTable1,
            ' as plain schema objects; preserveChanges False lets values from ds replace existing
            ' ones.
            Me.Merge(ds, False, MissingSchemaAction.Add)
            ' InitVars must follow Merge, because the typed table's column fields stay Nothing
            ' until the merged columns exist.
            Me.InitVars()
        Else
            InitClass()
        End If
        GetSerializationData(info, context)

        Dim schemaChangedHandler As System.ComponentModel.CollectionChangeEventHandler = AddressOf SchemaChanged
        AddHandler Tables.CollectionChanged, schemaChangedHandler
        AddHandler Relations.CollectionChanged, schemaChangedHandler
    End Sub

    <System.ComponentModel.Browsable(False), _
     System.ComponentModel.DesignerSerializationVisibility(System.ComponentModel.DesignerSerializationVisibility.Content)> _
    Public ReadOnly Property UserTable1() As UserTable1DataTable
        Get
            Return Me.tableUserTable1
        End Get
    End Property

    Public Overrides Function Clone() As DataSet
        ' The cast relies on the base clone being a DataSet3; InitVars then rebinds the clone's
        ' field to its own table rather than the source's.
        Dim cln As DataSet3 = CType(MyBase.Clone(), DataSet3)
        cln.InitVars()
        Return cln
    End Function

    Protected Overrides Function ShouldSerializeTables() As Boolean
        ' Returning False tells the base class to leave the Tables collection out of designer
        ' serialization.
        Return False
    End Function

    Protected Overrides Function ShouldSerializeRelations() As Boolean
        Return False
    End Function

    Protected Overrides Sub ReadXmlSerializable(ByVal reader As System.Xml.XmlReader)
        ' Reset clears the current tables first, so the typed table from ds is the only one named
        ' UserTable1 when it is added.
        Me.Reset()
        Dim ds As New DataSet
        ' The scratch DataSet reads both schema and data from the reader; the steps below then
        ' mirror the deserialization constructor.
        ds.ReadXml(reader)
        If ds.Tables("UserTable1") IsNot Nothing Then Tables.Add(New UserTable1DataTable(ds.Tables("UserTable1")))
        Me.DataSetName = ds.DataSetName
        Me.Prefix = ds.Prefix
        Me.Namespace = ds.Namespace
        Me.Locale = ds.Locale
        Me.CaseSensitive = ds.CaseSensitive
        Me.EnforceConstraints = ds.EnforceConstraints
        Me.Merge(ds, False, MissingSchemaAction.Add)
        Me.InitVars()
    End Sub

    Protected Overrides Function GetSchemaSerializable() As System.Xml.Schema.XmlSchema
        Dim stream As IO.MemoryStream = New IO.MemoryStream
        WriteXmlSchema(New System.Xml.XmlTextWriter(stream, Nothing))
        ' The stream is rewound to the start after writing; otherwise the reader would begin at
        ' the end and find no schema.
        stream.Position = 0
        Return System.Xml.Schema.XmlSchema.Read(New System.Xml.XmlTextReader(stream), Nothing)
    End Function

    Friend Sub InitVars()
        ' CType yields Nothing when no table is named UserTable1, and throws InvalidCastException
        ' if that table is a plain DataTable.
        Me.tableUserTable1 = CType(Tables("UserTable1"), UserTable1DataTable)
        If tableUserTable1 IsNot Nothing Then tableUserTable1.InitVars()
    End Sub

    Private Sub InitClass()
        Me.DataSetName = "DataSet3"
        Me.Prefix = ""
        Me.Namespace = "http://www.tempuri.org/DataSet3.xsd"
        ' The fixed en-US locale governs string comparison and sorting in this DataSet's tables.
        Me.Locale = New System.Globalization.CultureInfo("en-US")
        Me.CaseSensitive = False
        Me.EnforceConstraints = True
        Me.tableUserTable1 = New UserTable1DataTable()
        Tables.Add(Me.tableUserTable1)
    End Sub

    Private Function ShouldSerializeUserTable1() As Boolean
        Return False
    End Function

    Private Sub SchemaChanged(ByVal sender As Object, ByVal e As System.ComponentModel.CollectionChangeEventArgs)
        ' Only removals matter: a removed UserTable1 leaves the field stale, and InitVars then
        ' sets it to Nothing.
        If e.Action = System.ComponentModel.CollectionChangeAction.Remove Then
            Me.InitVars()
        End If
    End Sub

    Public Delegate Sub UserTable1RowChangeEventHandler(ByVal sender As Object, ByVal e As UserTable1RowChangeEvent)
    Private tableUserTable1 As UserTable1DataTable

    <System.Diagnostics.DebuggerStepThrough()> Public Class UserTable1DataTable
        Inherits DataTable
        Implements System.Collections.IEnumerable

        Public Event UserTable1RowChanging As UserTable1RowChangeEventHandler
        Public Event UserTable1RowChanged As UserTable1RowChangeEventHandler
        Public Event UserTable1RowDeleting As UserTable1RowChangeEventHandler
        Public Event UserTable1RowDeleted As UserTable1RowChangeEventHandler

        Private columnUsername As DataColumn
        Private columnPassword As DataColumn

        Friend Sub New()
            MyBase.New("UserTable1")
            Me.InitClass()
        End Sub

        Friend Sub New(ByVal table As DataTable)
            ' Copies table-level settings but no columns or rows; CaseSensitive, Locale and
            ' Namespace are copied only when they differ from the source's DataSet, otherwise they
            ' follow the owning DataSet. table.DataSet must be set, as both callers guarantee by
            ' passing tables from a DataSet.
            MyBase.New(table.TableName)
            If table.CaseSensitive <> table.DataSet.CaseSensitive Then Me.CaseSensitive = table.CaseSensitive
            If table.Locale.ToString <> table.DataSet.Locale.ToString Then Me.Locale = table.Locale
            If table.Namespace <> table.DataSet.Namespace Then Me.Namespace = table.Namespace
            Me.Prefix = table.Prefix
            Me.MinimumCapacity = table.MinimumCapacity
            Me.DisplayExpression = table.DisplayExpression
        End Sub

        <System.ComponentModel.Browsable(False)> _
        Public ReadOnly Property Count() As Integer
            Get
                ' Rows.Count also counts rows marked Deleted until changes are accepted.
                Return Me.Rows.Count
            End Get
        End Property

        Friend ReadOnly Property UsernameColumn() As DataColumn
            Get
                Return Me.columnUsername
            End Get
        End Property

        Friend ReadOnly Property PasswordColumn() As DataColumn
            Get
                Return Me.columnPassword
            End Get
        End Property

        Public Default ReadOnly Property Item(ByVal index As Integer) As UserTable1Row
            Get
                ' An index outside 0 to Count - 1 throws from the Rows collection.
                Return CType(Me.Rows(index), UserTable1Row)
            End Get
        End Property

        Public Overloads Sub AddUserTable1Row(ByVal row As UserTable1Row)
            Me.Rows.Add(row)
        End Sub

        Public Overloads Function AddUserTable1Row(ByVal Username As String, ByVal Password As String) As UserTable1Row
            Dim rowUserTable1Row As UserTable1Row = CType(Me.NewRow, UserTable1Row)
            ' Values map by position to the columns in InitClass order: AddUserTable1Row("ann",
            ' "x") stores "ann" as Username and "x" as Password.
            rowUserTable1Row.ItemArray = New Object() {Username, Password}
            Me.Rows.Add(rowUserTable1Row)
            Return rowUserTable1Row
        End Function

        Public Function GetEnumerator() As System.Collections.IEnumerator Implements System.Collections.IEnumerable.GetEnumerator
            Return Me.Rows.GetEnumerator
        End Function

        Public Overrides Function Clone() As DataTable
            ' The base Clone builds its copy through CreateInstance; InitVars then points the
            ' column fields at the clone's own columns.
            Dim cln As UserTable1DataTable = CType(MyBase.Clone(), UserTable1DataTable)
            cln.InitVars()
            Return cln
        End Function

        Protected Overrides Function CreateInstance() As DataTable
            Return New UserTable1DataTable()
        End Function

        Friend Sub InitVars()
            ' Columns(name) returns Nothing for a missing column, so the row properties would then
            ' fail when they read through the cached field.
            Me.columnUsername = Me.Columns("Username")
            Me.columnPassword = Me.Columns("Password")
        End Sub

        Private Sub InitClass()
            ' MappingType.Element writes each value as a child element in XML output.
            Me.columnUsername = New DataColumn("Username", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnUsername)
            Me.columnPassword = New DataColumn("Password", GetType(System.String), Nothing, System.Data.MappingType.Element)
            Me.Columns.Add(Me.columnPassword)
        End Sub

        Public Function NewUserTable1Row() As UserTable1Row
            Return CType(Me.NewRow, UserTable1Row)
        End Function

        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' Overriding this makes NewRow return UserTable1Row, which is what lets the CType
            ' casts in AddUserTable1Row and NewUserTable1Row succeed.
            Return New UserTable1Row(builder)
        End Function

        Protected Overrides Function GetRowType() As System.Type
            Return GetType(UserTable1Row)
        End Function

        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base handlers run first, then the typed event carries the same row and action.
            MyBase.OnRowChanged(e)
            RaiseEvent UserTable1RowChanged(Me, New UserTable1RowChangeEvent(CType(e.Row, UserTable1Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            RaiseEvent UserTable1RowChanging(Me, New UserTable1RowChangeEvent(CType(e.Row, UserTable1Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            RaiseEvent UserTable1RowDeleted(Me, New UserTable1RowChangeEvent(CType(e.Row, UserTable1Row), e.Action))
        End Sub

        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            RaiseEvent UserTable1RowDeleting(Me, New UserTable1RowChangeEvent(CType(e.Row, UserTable1Row), e.Action))
        End Sub

        Public Sub RemoveUserTable1Row(ByVal row As UserTable1Row)
            ' Rows.Remove detaches the row at once instead of marking it Deleted, so no pending
            ' deletion remains to accept or reject.
            Me.Rows.Remove(row)
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> Public Class UserTable1Row
        Inherits DataRow
        Private tableUserTable1 As UserTable1DataTable

        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            ' The owning table is cached once here; the row's properties reach their columns
            ' through it.
            Me.tableUserTable1 = CType(Me.Table, UserTable1DataTable)
        End Sub

        Public Property Username() As String
            Get
                ' A DBNull value cannot be cast to String, so the InvalidCastException is rethrown
                ' as StrongTypingException; call IsUsernameNull first when nulls are possible.
                Try
                    Return CType(Me(Me.tableUserTable1.UsernameColumn), System.String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableUserTable1.UsernameColumn) = value
            End Set
        End Property

        Public Property Password() As String
            Get
                Try
                    ' Same DBNull rule as Username: check IsPasswordNull before reading.
                    Return CType(Me(Me.tableUserTable1.PasswordColumn), System.String)
                Catch e As InvalidCastException
                    Throw New StrongTypingException("Cannot get value because it is DBNull.", e)
                End Try
            End Get
            Set(ByVal Value As String)
                Me(Me.tableUserTable1.PasswordColumn) = value
            End Set
        End Property

        Public Function IsUsernameNull() As Boolean
            Return Me.IsNull(Me.tableUserTable1.UsernameColumn)
        End Function

        Public Sub SetUsernameNull()
            ' After this, IsUsernameNull returns True and the Username getter throws.
            Me(Me.tableUserTable1.UsernameColumn) = System.Convert.DBNull
        End Sub

        Public Function IsPasswordNull() As Boolean
            Return Me.IsNull(Me.tableUserTable1.PasswordColumn)
        End Function

        Public Sub SetPasswordNull()
            ' After this, IsPasswordNull returns True and the Password getter throws.
            Me(Me.tableUserTable1.PasswordColumn) = System.Convert.DBNull
        End Sub
    End Class

    <System.Diagnostics.DebuggerStepThrough()> Public Class UserTable1RowChangeEvent
        Inherits EventArgs
        ''' <summary>
        ''' Row and action are fixed at construction; the class exposes them read-only.
        ''' </summary>
        Private eventRow As UserTable1Row
        Private eventAction As DataRowAction

        Public Sub New(ByVal row As UserTable1Row, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row() As UserTable1Row
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action() As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
