' Defines the typed table, typed row and row-event arguments for the "xForms" data. The table
' creates nine columns, produces clsDrxForms rows through NewRowFromBuilder, and re-raises the
' standard DataTable row events as typed events carrying the typed row. Each row caches its owning
' table and reads and writes values through column references that the table holds. InitVars must
' therefore rebind those references whenever a table instance gets its columns some other way,
' such as by Clone. FormsID is the only non-nullable column; the string getters turn a DBNull
' value into a StrongTypingException, and each Is...Null and Set...Null pair tests or stores that
' null state.
Option Strict On
Option Explicit On

Partial Friend NotInheritable Class clsxForms

    Partial Friend Class clsDtxForms
        Inherits TypedTableBase(Of clsxForms.clsDrxForms)

        ''' <summary>
        ''' Raised from OnRowDeleting, before a row is deleted, and only when a handler is attached.
        ''' </summary>
        Public Event xFormsRowDeleting As xFormsRowChangeEventHandler

        ''' <summary>
        ''' Raised from OnRowDeleted, after the deletion has happened.
        ''' </summary>
        Public Event xFormsRowDeleted As xFormsRowChangeEventHandler

        Public Delegate Sub xFormsRowChangeEventHandler(ByVal sender As Object, ByVal e As clsDtxFormsRowChangeEventArgs)

        ''' <summary>
        ''' Adds a row made earlier by NewxFormsRow. Rows.Add raises the change events and enforces
        ''' the non-null FormsID.
        ''' </summary>
        Public Overloads Sub AddxFormsRow(ByVal row As clsDrxForms)

            Rows.Add(row)

        End Sub

        ''' <summary>
        ''' Builds and adds a row in one call. The ItemArray values are positional, so their order
        ''' must match the column order in InitClass: the Guid goes to FormsID, the first string to
        ''' FormsName, and so on to FormsObjectDisplayName.
        ''' </summary>
        Public Overloads Function AddxFormsRow(ByVal FormsID As Guid, ByVal FormsName As String, ByVal FormsObjectName As String, ByVal FormsObjectProperty As String, ByVal FormsObjectValue As String, ByVal FormsMachineName As String, ByVal AccessID As String, ByVal FormsDisplayName As String, ByVal FormsObjectDisplayName As String) As clsDrxForms

            Dim rowclsDrxForms As clsDrxForms = CType(NewRow, clsDrxForms)

            rowclsDrxForms.ItemArray = New Object() {FormsID, FormsName, FormsObjectName, FormsObjectProperty, FormsObjectValue, FormsMachineName, AccessID, FormsDisplayName, FormsObjectDisplayName}

            Rows.Add(rowclsDrxForms)

            Return rowclsDrxForms

        End Function

        ''' <summary>
        ''' The base clone creates a new instance through CreateInstance and copies the columns.
        ''' InitVars then points the copy's column fields at the copy's own columns rather than
        ''' leaving them unset.
        ''' </summary>
        Public Overrides Function Clone() As DataTable

            Dim cln As clsDtxForms = CType(MyBase.Clone, clsDtxForms)

            cln.InitVars()

            Return cln

        End Function

        Protected Overrides Function CreateInstance() As DataTable

            ' Used by the base class whenever it needs a fresh table, so clones and copies stay
            ' typed.
            Return New clsDtxForms

        End Function

        ''' <summary>
        ''' Finds each column by name. A name that is absent leaves its field Nothing, and any row
        ''' property that uses that field then fails.
        ''' </summary>
        Friend Sub InitVars()

            Me.m_dcFormsID = MyBase.Columns("FormsID")
            Me.m_dcFormsName = MyBase.Columns("FormsName")
            Me.m_dcFormsObjectName = MyBase.Columns("FormsObjectName")
            Me.m_dcFormsObjectProperty = MyBase.Columns("FormsObjectProperty")
            Me.m_dcFormsObjectValue = MyBase.Columns("FormsObjectValue")
            Me.m_dcFormsMachineName = MyBase.Columns("FormsMachineName")
            Me.m_dcAccessID = MyBase.Columns("AccessID")
            Me.m_dcFormsDisplayName = MyBase.Columns("FormsDisplayName")
            Me.m_dcFormsObjectDisplayName = MyBase.Columns("FormsObjectDisplayName")
        End Sub

        ''' <summary>
        ''' Adds the columns in the order AddxFormsRow depends on. MappingType.Element makes each
        ''' column an element in the XML form. Only FormsID rejects DBNull.
        ''' </summary>
        Private Sub InitClass()

            Me.m_dcFormsID = New DataColumn("FormsID", GetType(Guid), Nothing, System.Data.MappingType.Element)
            Me.m_dcFormsID.AllowDBNull = False
            MyBase.Columns.Add(Me.m_dcFormsID)
            Me.m_dcFormsName = New DataColumn("FormsName", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcFormsName.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcFormsName)
            Me.m_dcFormsObjectName = New DataColumn("FormsObjectName", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcFormsObjectName.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcFormsObjectName)
            Me.m_dcFormsObjectProperty = New DataColumn("FormsObjectProperty", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcFormsObjectProperty.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcFormsObjectProperty)
            Me.m_dcFormsObjectValue = New DataColumn("FormsObjectValue", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcFormsObjectValue.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcFormsObjectValue)
            Me.m_dcFormsMachineName = New DataColumn("FormsMachineName", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcFormsMachineName.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcFormsMachineName)
            Me.m_dcAccessID = New DataColumn("AccessID", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcAccessID.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcAccessID)
            Me.m_dcFormsDisplayName = New DataColumn("FormsDisplayName", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcFormsDisplayName.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcFormsDisplayName)
            Me.m_dcFormsObjectDisplayName = New DataColumn("FormsObjectDisplayName", GetType(String), Nothing, System.Data.MappingType.Element)
            Me.m_dcFormsObjectDisplayName.AllowDBNull = True
            MyBase.Columns.Add(Me.m_dcFormsObjectDisplayName)
        End Sub

        ''' <summary>
        ''' The row is detached until it is passed to AddxFormsRow or Rows.Add.
        ''' </summary>
        Public Function NewxFormsRow() As clsDrxForms

            Return CType(NewRow, clsDrxForms)

        End Function

        ''' <summary>
        ''' Every row created through NewRow comes from here, which is why the casts to clsDrxForms
        ''' in NewxFormsRow and the event overrides hold.
        ''' </summary>
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow

            Return New clsDrxForms(builder)

        End Function

        Protected Overrides Function GetRowType() As System.Type

            Return GetType(clsDrxForms)

        End Function

        ''' <summary>
        ''' The base event runs first. The typed event is raised only when a handler is attached, so
        ''' no argument object is built otherwise.
        ''' </summary>
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)

            MyBase.OnRowChanged(e)

            If Not (Me.xFormsRowChangedEvent Is Nothing) Then
                RaiseEvent xFormsRowChanged(Me, New clsDtxFormsRowChangeEventArgs(CType(e.Row, clsDrxForms), e.Action))
            End If

        End Sub

        ''' <summary>
        ''' Same pattern for the event raised before a change is committed.
        ''' </summary>
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)

            MyBase.OnRowChanging(e)

            If Not (Me.xFormsRowChangingEvent Is Nothing) Then
                RaiseEvent xFormsRowChanging(Me, New clsDtxFormsRowChangeEventArgs(CType(e.Row, clsDrxForms), e.Action))
            End If

        End Sub

        ''' <summary>
        ''' Same pattern after a deletion.
        ''' </summary>
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)

            MyBase.OnRowDeleted(e)

            If Not (Me.xFormsRowDeletedEvent Is Nothing) Then
                RaiseEvent xFormsRowDeleted(Me, New clsDtxFormsRowChangeEventArgs(CType(e.Row, clsDrxForms), e.Action))
            End If

        End Sub

        ''' <summary>
        ''' Same pattern before a deletion.
        ''' </summary>
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)

            MyBase.OnRowDeleting(e)

            If Not (Me.xFormsRowDeletingEvent Is Nothing) Then
                RaiseEvent xFormsRowDeleting(Me, New clsDtxFormsRowChangeEventArgs(CType(e.Row, clsDrxForms), e.Action))
            End If

        End Sub

        ''' <summary>
        ''' Removes the row from the collection entirely, unlike Delete, which only marks it.
        ''' </summary>
        Public Sub RemovexFormsRow(ByVal row As clsDrxForms)

            Rows.Remove(row)

        End Sub

    End Class

    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Friend Class clsDrxForms
        Inherits DataRow

        ''' <summary>
        ''' The owning table, cached once in the constructor, whose column fields every property
        ''' uses.
        ''' </summary>
        Private m_dtxForms As clsDtxForms

        ''' <summary>
        ''' The builder ties the row to its table, so Me.Table is already set here.
        ''' </summary>
        Friend Sub New(ByVal rb As DataRowBuilder)
            MyBase.New(rb)
            Me.m_dtxForms = CType(Me.Table, clsDtxForms)
        End Sub

        ''' <summary>
        ''' FormsID has no Is/Set Null pair because InitClass makes its column non-nullable.
        ''' </summary>
        Public Property FormsID As Guid
            Get
                Dim chkValue As Object
                chkValue = Me.Item(m_dtxForms.FormsIDColumn)
                If (chkValue Is Nothing) Then
                    Return CType(Nothing, Guid)
                Else
                    Return CType(chkValue, Guid)
                End If
            End Get
            Set(ByVal value As Guid)
                Me.Item(Me.m_dtxForms.FormsIDColumn) = value
            End Set
        End Property

        Public Property FormsName As String
            Get
                Try
                    ' A DBNull value cannot be cast to String. The InvalidCastException is wrapped
                    ' in a StrongTypingException that keeps the original as the inner exception.
                    Return CType(Me.Item(Me.m_dtxForms.FormsNameColumn), String)
                Catch ex As InvalidCastException
                    Throw New StrongTypingException("The value for column 'FormsName' in table 'dtDataTable' is DBNull.", ex)
                End Try
            End Get
            Set(ByVal value As String)
                Me.Item(Me.m_dtxForms.FormsNameColumn) = value
            End Set
        End Property

        ''' <summary>
        ''' Call this before reading FormsName to avoid the exception on a null value.
        ''' </summary>
        Public Function IsFormsNameNull() As Boolean
            Return Me.IsNull(Me.m_dtxForms.FormsNameColumn)
        End Function

        Public Sub SetFormsNameNull()
            ' Stores DBNull rather than Nothing, which is what IsNull checks for.
            Me.Item(Me.m_dtxForms.FormsNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Same getter, null-check and null-setter pattern as FormsName; the remaining string
        ''' columns repeat it.
        ''' </summary>
        Public Property FormsObjectName As String
            Get
                Try
                    Return CType(Me.Item(Me.m_dtxForms.FormsObjectNameColumn), String)
                Catch ex As InvalidCastException
                    Throw New StrongTypingException("The value for column 'FormsObjectName' in table 'dtDataTable' is DBNull.", ex)
                End Try
            End Get
            Set(ByVal value As String)
                Me.Item(Me.m_dtxForms.FormsObjectNameColumn) = value
            End Set
        End Property

        Public Function IsFormsObjectNameNull() As Boolean
            Return Me.IsNull(Me.m_dtxForms.FormsObjectNameColumn)
        End Function

        Public Sub SetFormsObjectNameNull()
            Me.Item(Me.m_dtxForms.FormsObjectNameColumn) = System.Convert.DBNull
        End Sub

        Public Property FormsObjectProperty As String
            Get
                Try
                    Return CType(Me.Item(Me.m_dtxForms.FormsObjectPropertyColumn), String)
                Catch ex As InvalidCastException
                    Throw New StrongTypingException("The value for column 'FormsObjectProperty' in table 'dtDataTable' is DBNull.", ex)
                End Try
            End Get
            Set(ByVal value As String)
                Me.Item(Me.m_dtxForms.FormsObjectPropertyColumn) = value
            End Set
        End Property

        Public Function IsFormsObjectPropertyNull() As Boolean
            Return Me.IsNull(Me.m_dtxForms.FormsObjectPropertyColumn)
        End Function

        Public Sub SetFormsObjectPropertyNull()
            Me.Item(Me.m_dtxForms.FormsObjectPropertyColumn) = System.Convert.DBNull
        End Sub

        Public Property FormsObjectValue As String
            Get
                Try
                    Return CType(Me.Item(Me.m_dtxForms.FormsObjectValueColumn), String)
                Catch ex As InvalidCastException
                    Throw New StrongTypingException("The value for column 'FormsObjectValue' in table 'dtDataTable' is DBNull.", ex)
                End Try
            End Get
            Set(ByVal value As String)
                Me.Item(Me.m_dtxForms.FormsObjectValueColumn) = value
            End Set
        End Property

        Public Function IsFormsObjectValueNull() As Boolean
            Return Me.IsNull(Me.m_dtxForms.FormsObjectValueColumn)
        End Function

        Public Sub SetFormsObjectValueNull()
            Me.Item(Me.m_dtxForms.FormsObjectValueColumn) = System.Convert.DBNull
        End Sub

        Public Property FormsMachineName As String
            Get
                Try
                    Return CType(Me.Item(Me.m_dtxForms.FormsMachineNameColumn), String)
                Catch ex As InvalidCastException
                    Throw New StrongTypingException("The value for column 'FormsMachineName' in table 'dtDataTable' is DBNull.", ex)
                End Try
            End Get
            Set(ByVal value As String)
                Me.Item(Me.m_dtxForms.FormsMachineNameColumn) = value
            End Set
        End Property

        Public Function IsFormsMachineNameNull() As Boolean
            Return Me.IsNull(Me.m_dtxForms.FormsMachineNameColumn)
        End Function

        Public Sub SetFormsMachineNameNull()
            Me.Item(Me.m_dtxForms.FormsMachineNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' AccessID follows the same nullable-string pattern.
        ''' </summary>
        Public Property AccessID As String
            Get
                Try
                    Return CType(Me.Item(Me.m_dtxForms.AccessIDColumn), String)
                Catch ex As InvalidCastException
                    Throw New StrongTypingException("The value for column 'AccessID' in table 'dtDataTable' is DBNull.", ex)
                End Try
            End Get
            Set(ByVal value As String)
                Me.Item(Me.m_dtxForms.AccessIDColumn) = value
            End Set
        End Property

        Public Function IsAccessIDNull() As Boolean
            Return Me.IsNull(Me.m_dtxForms.AccessIDColumn)
        End Function

        Public Sub SetAccessIDNull()
            Me.Item(Me.m_dtxForms.AccessIDColumn) = System.Convert.DBNull
        End Sub

        Public Property FormsDisplayName As String
            Get
                Try
                    Return CType(Me.Item(Me.m_dtxForms.FormsDisplayNameColumn), String)
                Catch ex As InvalidCastException
                    Throw New StrongTypingException("The value for column 'FormsDisplayName' in table 'dtDataTable' is DBNull.", ex)
                End Try
            End Get
            Set(ByVal value As String)
                Me.Item(Me.m_dtxForms.FormsDisplayNameColumn) = value
            End Set
        End Property

        Public Function IsFormsDisplayNameNull() As Boolean
            Return Me.IsNull(Me.m_dtxForms.FormsDisplayNameColumn)
        End Function

        Public Sub SetFormsDisplayNameNull()
            Me.Item(Me.m_dtxForms.FormsDisplayNameColumn) = System.Convert.DBNull
        End Sub

        ''' <summary>
        ''' Last column added by InitClass, and the last value in the AddxFormsRow ItemArray.
        ''' </summary>
        Public Property FormsObjectDisplayName As String
            Get
                Try
                    Return CType(Me.Item(Me.m_dtxForms.FormsObjectDisplayNameColumn), String)
                Catch ex As InvalidCastException
                    Throw New StrongTypingException("The value for column 'FormsObjectDisplayName' in table 'dtDataTable' is DBNull.", ex)
                End Try
            End Get
            Set(ByVal value As String)
                Me.Item(Me.m_dtxForms.FormsObjectDisplayNameColumn) = value
            End Set
        End Property

        Public Function IsFormsObjectDisplayNameNull() As Boolean
            Return Me.IsNull(Me.m_dtxForms.FormsObjectDisplayNameColumn)
        End Function

        Public Sub SetFormsObjectDisplayNameNull()
            Me.Item(Me.m_dtxForms.FormsObjectDisplayNameColumn) = System.Convert.DBNull
        End Sub
    End Class

    '''<summary>
    '''Row event argument class
    '''</summary>
    Friend Class clsDtxFormsRowChangeEventArgs
        Inherits EventArgs

        ''' <summary>
        ''' The row and action are set once in the constructor and exposed read-only.
        ''' </summary>
        Private eventRow As clsDrxForms

        Private eventAction As DataRowAction

        ''' <summary>
        ''' action is passed through from the base event, such as Add, Change or Delete.
        ''' </summary>
        Public Sub New(ByVal row As clsDrxForms, ByVal action As DataRowAction)
            MyBase.New()
            Me.eventRow = row
            Me.eventAction = action
        End Sub

        Public ReadOnly Property Row As clsDrxForms
            Get
                Return Me.eventRow
            End Get
        End Property

        Public ReadOnly Property Action As DataRowAction
            Get
                Return Me.eventAction
            End Get
        End Property
    End Class
End Class
