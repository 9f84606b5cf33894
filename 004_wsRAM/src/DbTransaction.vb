' Maps rows of the eaTransaction table to DbTransaction objects and writes them back, either one
' record at a time or in bulk. Loaders build a SELECT whose column order matches Ordinals and pass
' each reader row to the reader constructor. Single saves run an INSERT or UPDATE and read back
' the server's TransactionID and row version. Bulk saves, syncs and deletes create a session temp
' table #Source, fill it with SqlBulkCopy, run a MERGE or a joined DELETE against it, copy
' returned IDs and row versions back by record index, and then drop the table. Two private flags,
' new and dirty, decide which statement a save runs and are cleared after each successful write.
' Every operation uses the caller's open connection and optional transaction.
Imports System.ComponentModel
Imports System.Runtime.CompilerServices
Imports System.Data.SqlClient
Imports System.Globalization

Public Class DbTransaction
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' The delegate signature matches PropertyChangedEventHandler, so binding frameworks that
    ''' listen through INotifyPropertyChanged receive these events.
    ''' </summary>
    Public Event PropertyChanged(obj As Object, e As PropertyChangedEventArgs) Implements INotifyPropertyChanged.PropertyChanged

    ''' <summary>
    ''' SqlCommand.CommandTimeout counts seconds, so 30000 gives each command about 8 hours 20
    ''' minutes. Every generated command reads this constant except the SELECT from CreateSelect,
    ''' which sets the same number as a literal.
    ''' </summary>
    Public Const SQLTIMEOUT As Integer = 30000

    ''' <summary>
    ''' Column positions in the 21-column result that CreateSelect and LoadAllLatestForAssetID
    ''' produce. The reader constructor reads by these numbers, so any query passed to
    ''' LoadFromCommand or LoadFromCommandList must return its columns in this order. These are not
    ''' the insert parameter positions: SetParamsInsert leaves out the ID, which shifts every value
    ''' down by one.
    ''' </summary>
    Protected NotInheritable Class Ordinals
        Public Const TransactionID As Integer = 0
        Public Const TransactionDate As Integer = 1
        Public Const TransactionLocationToID As Integer = 2
        Public Const TransactionLocationFromID As Integer = 3
        Public Const AssetID As Integer = 4
        Public Const UserID As Integer = 5
        Public Const ReasonID As Integer = 6
        Public Const TransactionComments As Integer = 7
        Public Const TransactionTypeID As Integer = 8
        Public Const TransactionPO As Integer = 9
        Public Const TransactionInvoice As Integer = 10
        Public Const TransactionAssignedTo As Integer = 11
        Public Const TransactionCost As Integer = 12
        Public Const TransactionAssignedType As Integer = 13
        Public Const ContactID As Integer = 14
        Public Const TransactionIsCurrent As Integer = 15
        Public Const TransactionIsCost As Integer = 16
        Public Const TransactionIsUpdated As Integer = 17
        Public Const TransactionDue As Integer = 18
        Public Const TransactionGuid As Integer = 19
        Public Const TransactionRowVersion As Integer = 20

        ''' <summary>
        ''' A private constructor with no other members means the class exists only to hold the
        ''' constants.
        ''' </summary>
        Private Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Tally of MERGE output rows by action, filled in by ProcessMerge. A matched row whose values
    ''' are all unchanged produces no output row, so it is counted in no field.
    ''' </summary>
    Public Structure Changes
        Public Sub New(intInserted As Integer, intUpdated As Integer, intDeleted As Integer)
            ' Total is computed once, here. For New Changes(2, 3, 1), Total is 6. The fields are
            ' public and writable, and changing one later does not recompute Total.
            Me.Total = (intInserted + intUpdated + intDeleted)
            Me.Inserted = intInserted
            Me.Updated = intUpdated
            Me.Deleted = intDeleted
        End Sub

        Public Total As Integer
        Public Inserted As Integer
        Public Updated As Integer
        Public Deleted As Integer
    End Structure

#Region "Constructors"

    ''' <summary>
    ''' Only a record made this way starts with the new flag set, so its first Save runs an INSERT.
    ''' Records built from a reader start with both flags False.
    ''' </summary>
    Sub New()
        m_blnIsNew = True
    End Sub

    ''' <summary>
    ''' Builds a record from the current row of an open reader, using the positions in Ordinals.
    ''' Neither flag is set, so a loaded record counts as existing and clean, and Save does nothing
    ''' until a setter changes a field.
    ''' </summary>
    Protected Sub New(drReader As SqlDataReader)
        ' These assignments convert the field values implicitly and check for nothing, so they
        ' expect non-null values. Only TransactionIsCost, TransactionIsUpdated, TransactionDue and
        ' the row version are tested for DBNull below.
        m_lngTransactionID = drReader(Ordinals.TransactionID)
        m_dTransactionDate = drReader(Ordinals.TransactionDate)
        m_lngTransactionLocationToID = drReader(Ordinals.TransactionLocationToID)
        m_lngTransactionLocationFromID = drReader(Ordinals.TransactionLocationFromID)
        m_lngAssetID = drReader(Ordinals.AssetID)
        m_lngUserID = drReader(Ordinals.UserID)
        m_lngReasonID = drReader(Ordinals.ReasonID)
        m_strTransactionComments = drReader(Ordinals.TransactionComments)
        m_lngTransactionTypeID = drReader(Ordinals.TransactionTypeID)
        m_strTransactionPO = drReader(Ordinals.TransactionPO)
        m_strTransactionInvoice = drReader(Ordinals.TransactionInvoice)
        m_intTransactionAssignedTo = drReader(Ordinals.TransactionAssignedTo)
        m_intTransactionCost = drReader(Ordinals.TransactionCost)
        m_strTransactionAssignedType = drReader(Ordinals.TransactionAssignedType)
        m_lngContactID = drReader(Ordinals.ContactID)
        m_blnTransactionIsCurrent = drReader(Ordinals.TransactionIsCurrent)
        ' A DBNull becomes a Nullable with no value. The If operator evaluates only the chosen
        ' branch, so CBool never sees DBNull.
        m_blnTransactionIsCost = If(drReader.IsDBNull(Ordinals.TransactionIsCost), New Nullable(Of Boolean), CBool(drReader(Ordinals.TransactionIsCost)))
        m_blnTransactionIsUpdated = If(drReader.IsDBNull(Ordinals.TransactionIsUpdated), New Nullable(Of Boolean), CBool(drReader(Ordinals.TransactionIsUpdated)))
        m_dTransactionDue = If(drReader.IsDBNull(Ordinals.TransactionDue), New Nullable(Of DateTime), CDate(drReader(Ordinals.TransactionDue)))
        m_gTransactionGuid = drReader(Ordinals.TransactionGuid)
        ' A null row version becomes 0. Otherwise the 8-byte value is turned into a ULong by
        ' GetRowVersion. This field is written directly, not through the property, so loading does
        ' not mark the record dirty.
        m_lngTransactionRowVersion = If(drReader.IsDBNull(Ordinals.TransactionRowVersion), 0, GetRowVersion(drReader(Ordinals.TransactionRowVersion)))
    End Sub

#End Region

#Region "Public Properties"

    Private m_lngTransactionID As Long
    ''' <summary>
    ''' Unlike the other setters, changing the ID raises PropertyChanged without setting the dirty
    ''' flag. When Save or ProcessMerge writes back a server-generated ID, that alone does not queue
    ''' another update.
    ''' </summary>
    Public Property TransactionID() As Long
        Get
            Return m_lngTransactionID
        End Get
        Set(ByVal Value As Long)
            ' Object.Equals boxes both values and compares them by value. Assigning the current
            ' value again leaves the flags alone and raises no event.
            If Not Object.Equals(m_lngTransactionID, Value) Then
                m_lngTransactionID = Value
                RaisePropertyChanged("TransactionID")
            End If
        End Set
    End Property

    Private m_dTransactionDate As DateTime
    Public Property TransactionDate() As DateTime
        Get
            Return m_dTransactionDate
        End Get
        Set(ByVal Value As DateTime)
            ' Each of the following setters runs the same way: compare, store, set the dirty flag,
            ' then notify listeners. The flag is set before the event is raised, so a handler that
            ' inspects the record already sees it as dirty.
            If Not Object.Equals(m_dTransactionDate, Value) Then
                m_dTransactionDate = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionDate")
            End If
        End Set
    End Property

    Private m_lngTransactionLocationToID As Long
    Public Property TransactionLocationToID() As Long
        Get
            Return m_lngTransactionLocationToID
        End Get
        Set(ByVal Value As Long)
            If Not Object.Equals(m_lngTransactionLocationToID, Value) Then
                m_lngTransactionLocationToID = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionLocationToID")
            End If
        End Set
    End Property

    Private m_lngTransactionLocationFromID As Long
    Public Property TransactionLocationFromID() As Long
        Get
            Return m_lngTransactionLocationFromID
        End Get
        Set(ByVal Value As Long)
            If Not Object.Equals(m_lngTransactionLocationFromID, Value) Then
                m_lngTransactionLocationFromID = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionLocationFromID")
            End If
        End Set
    End Property

    Private m_lngAssetID As Long
    Public Property AssetID() As Long
        Get
            Return m_lngAssetID
        End Get
        Set(ByVal Value As Long)
            If Not Object.Equals(m_lngAssetID, Value) Then
                m_lngAssetID = Value

                m_blnIsDirty = True
                RaisePropertyChanged("AssetID")
            End If
        End Set
    End Property

    Private m_lngUserID As Long
    Public Property UserID() As Long
        Get
            Return m_lngUserID
        End Get
        Set(ByVal Value As Long)
            If Not Object.Equals(m_lngUserID, Value) Then
                m_lngUserID = Value

                m_blnIsDirty = True
                RaisePropertyChanged("UserID")
            End If
        End Set
    End Property

    Private m_lngReasonID As Long
    Public Property ReasonID() As Long
        Get
            Return m_lngReasonID
        End Get
        Set(ByVal Value As Long)
            If Not Object.Equals(m_lngReasonID, Value) Then
                m_lngReasonID = Value

                m_blnIsDirty = True
                RaisePropertyChanged("ReasonID")
            End If
        End Set
    End Property

    Private m_strTransactionComments As String
    Public Property TransactionComments() As String
        Get
            Return m_strTransactionComments
        End Get
        Set(ByVal Value As String)
            If Not Object.Equals(m_strTransactionComments, Value) Then
                m_strTransactionComments = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionComments")
            End If
        End Set
    End Property

    Private m_lngTransactionTypeID As Long
    Public Property TransactionTypeID() As Long
        Get
            Return m_lngTransactionTypeID
        End Get
        Set(ByVal Value As Long)
            If Not Object.Equals(m_lngTransactionTypeID, Value) Then
                m_lngTransactionTypeID = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionTypeID")
            End If
        End Set
    End Property

    Private m_strTransactionPO As String
    Public Property TransactionPO() As String
        Get
            Return m_strTransactionPO
        End Get
        Set(ByVal Value As String)
            If Not Object.Equals(m_strTransactionPO, Value) Then
                m_strTransactionPO = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionPO")
            End If
        End Set
    End Property

    Private m_strTransactionInvoice As String
    Public Property TransactionInvoice() As String
        Get
            Return m_strTransactionInvoice
        End Get
        Set(ByVal Value As String)
            If Not Object.Equals(m_strTransactionInvoice, Value) Then
                m_strTransactionInvoice = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionInvoice")
            End If
        End Set
    End Property

    Private m_intTransactionAssignedTo As Integer
    Public Property TransactionAssignedTo() As Integer
        Get
            Return m_intTransactionAssignedTo
        End Get
        Set(ByVal Value As Integer)
            If Not Object.Equals(m_intTransactionAssignedTo, Value) Then
                m_intTransactionAssignedTo = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionAssignedTo")
            End If
        End Set
    End Property

    Private m_intTransactionCost As Integer
    Public Property TransactionCost() As Integer
        Get
            Return m_intTransactionCost
        End Get
        Set(ByVal Value As Integer)
            If Not Object.Equals(m_intTransactionCost, Value) Then
                m_intTransactionCost = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionCost")
            End If
        End Set
    End Property

    Private m_strTransactionAssignedType As String
    Public Property TransactionAssignedType() As String
        Get
            Return m_strTransactionAssignedType
        End Get
        Set(ByVal Value As String)
            If Not Object.Equals(m_strTransactionAssignedType, Value) Then
                m_strTransactionAssignedType = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionAssignedType")
            End If
        End Set
    End Property

    Private m_lngContactID As Long
    Public Property ContactID() As Long
        Get
            Return m_lngContactID
        End Get
        Set(ByVal Value As Long)
            If Not Object.Equals(m_lngContactID, Value) Then
                m_lngContactID = Value

                m_blnIsDirty = True
                RaisePropertyChanged("ContactID")
            End If
        End Set
    End Property

    Private m_blnTransactionIsCurrent As Boolean
    Public Property TransactionIsCurrent() As Boolean
        Get
            Return m_blnTransactionIsCurrent
        End Get
        Set(ByVal Value As Boolean)
            If Not Object.Equals(m_blnTransactionIsCurrent, Value) Then
                m_blnTransactionIsCurrent = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionIsCurrent")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A Nullable with no value boxes to Nothing, and Object.Equals(Nothing, Nothing) is True.
    ''' Clearing a value that is already empty therefore raises nothing.
    ''' </summary>
    Private m_blnTransactionIsCost As Nullable(Of Boolean)
    Public Property TransactionIsCost() As Nullable(Of Boolean)
        Get
            Return m_blnTransactionIsCost
        End Get
        Set(ByVal Value As Nullable(Of Boolean))
            If Not Object.Equals(m_blnTransactionIsCost, Value) Then
                m_blnTransactionIsCost = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionIsCost")
            End If
        End Set
    End Property

    Private m_blnTransactionIsUpdated As Nullable(Of Boolean)
    Public Property TransactionIsUpdated() As Nullable(Of Boolean)
        Get
            Return m_blnTransactionIsUpdated
        End Get
        Set(ByVal Value As Nullable(Of Boolean))
            If Not Object.Equals(m_blnTransactionIsUpdated, Value) Then
                m_blnTransactionIsUpdated = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionIsUpdated")
            End If
        End Set
    End Property

    Private m_dTransactionDue As Nullable(Of DateTime)
    Public Property TransactionDue() As Nullable(Of DateTime)
        Get
            Return m_dTransactionDue
        End Get
        Set(ByVal Value As Nullable(Of DateTime))
            If Not Object.Equals(m_dTransactionDue, Value) Then
                m_dTransactionDue = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionDue")
            End If
        End Set
    End Property

    Private m_gTransactionGuid As Guid
    Public Property TransactionGuid() As Guid
        Get
            Return m_gTransactionGuid
        End Get
        Set(ByVal Value As Guid)
            If Not Object.Equals(m_gTransactionGuid, Value) Then
                m_gTransactionGuid = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionGuid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Holds the server's rowversion as a number. It is only ever set from the database: by the
    ''' reader constructor, Save, SaveAsync, ProcessMerge and ProcessMergeAsync.
    ''' </summary>
    Private m_lngTransactionRowVersion As ULong
    Public Property TransactionRowVersion() As ULong
        Get
            Return m_lngTransactionRowVersion
        End Get
        Private Set(ByVal Value As ULong)
            If Not Object.Equals(m_lngTransactionRowVersion, Value) Then
                m_lngTransactionRowVersion = Value

                m_blnIsDirty = True
                RaisePropertyChanged("TransactionRowVersion")
            End If
        End Set
    End Property

#End Region

#Region "Public Methods"

    ''' <summary>
    ''' The name string must match the property name exactly, or listeners that bind by name will
    ''' not refresh.
    ''' </summary>
    Protected Sub RaisePropertyChanged(strPropertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
    End Sub

    ''' <summary>
    ''' Fills the 19 parameters that CreateInsert adds, by position, so this order and the Add order
    ''' there must stay the same. TransactionID is not sent, because the server supplies it and
    ''' CreateInsert returns it through OUTPUT.
    ''' </summary>
    Protected Sub SetParamsInsert(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_dTransactionDate
        scCommand.Parameters(1).Value = m_lngTransactionLocationToID
        scCommand.Parameters(2).Value = m_lngTransactionLocationFromID
        scCommand.Parameters(3).Value = m_lngAssetID
        scCommand.Parameters(4).Value = m_lngUserID
        scCommand.Parameters(5).Value = m_lngReasonID
        scCommand.Parameters(6).Value = m_strTransactionComments
        scCommand.Parameters(7).Value = m_lngTransactionTypeID
        scCommand.Parameters(8).Value = m_strTransactionPO
        scCommand.Parameters(9).Value = m_strTransactionInvoice
        scCommand.Parameters(10).Value = m_intTransactionAssignedTo
        scCommand.Parameters(11).Value = m_intTransactionCost
        scCommand.Parameters(12).Value = m_strTransactionAssignedType
        scCommand.Parameters(13).Value = m_lngContactID
        scCommand.Parameters(14).Value = m_blnTransactionIsCurrent
        ' A Nullable with no value is sent as DBNull.Value so the column is stored as SQL NULL.
        ' Because the two branches have different types, the If result is typed Object.
        scCommand.Parameters(15).Value = If(m_blnTransactionIsCost.HasValue, m_blnTransactionIsCost.Value, DBNull.Value)
        scCommand.Parameters(16).Value = If(m_blnTransactionIsUpdated.HasValue, m_blnTransactionIsUpdated.Value, DBNull.Value)
        scCommand.Parameters(17).Value = If(m_dTransactionDue.HasValue, m_dTransactionDue.Value, DBNull.Value)
        scCommand.Parameters(18).Value = m_gTransactionGuid
    End Sub

    ''' <summary>
    ''' Same values as SetParamsInsert, plus the ID at position 0 for the WHERE clause of
    ''' CreateUpdate. Every other value therefore sits one position later than on insert.
    ''' </summary>
    Protected Sub SetParamsUpdate(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngTransactionID
        scCommand.Parameters(1).Value = m_dTransactionDate
        scCommand.Parameters(2).Value = m_lngTransactionLocationToID
        scCommand.Parameters(3).Value = m_lngTransactionLocationFromID
        scCommand.Parameters(4).Value = m_lngAssetID
        scCommand.Parameters(5).Value = m_lngUserID
        scCommand.Parameters(6).Value = m_lngReasonID
        scCommand.Parameters(7).Value = m_strTransactionComments
        scCommand.Parameters(8).Value = m_lngTransactionTypeID
        scCommand.Parameters(9).Value = m_strTransactionPO
        scCommand.Parameters(10).Value = m_strTransactionInvoice
        scCommand.Parameters(11).Value = m_intTransactionAssignedTo
        scCommand.Parameters(12).Value = m_intTransactionCost
        scCommand.Parameters(13).Value = m_strTransactionAssignedType
        scCommand.Parameters(14).Value = m_lngContactID
        scCommand.Parameters(15).Value = m_blnTransactionIsCurrent
        scCommand.Parameters(16).Value = If(m_blnTransactionIsCost.HasValue, m_blnTransactionIsCost.Value, DBNull.Value)
        scCommand.Parameters(17).Value = If(m_blnTransactionIsUpdated.HasValue, m_blnTransactionIsUpdated.Value, DBNull.Value)
        scCommand.Parameters(18).Value = If(m_dTransactionDue.HasValue, m_dTransactionDue.Value, DBNull.Value)
        scCommand.Parameters(19).Value = m_gTransactionGuid
    End Sub

    ''' <summary>
    ''' Position 0 is the only parameter CreateDelete adds.
    ''' </summary>
    Protected Sub SetParamsDelete(scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngTransactionID
    End Sub

    ''' <summary>
    ''' Writes the 20 columns of CreateBulkMergeTable by position. The ID is included so the MERGE
    ''' can match on it. The row version is left out, because the server produces it and returns it
    ''' through OUTPUT.
    ''' </summary>
    Protected Sub SetRowMerge(drRow As DataRow)
        drRow(0) = m_lngTransactionID
        drRow(1) = m_dTransactionDate
        drRow(2) = m_lngTransactionLocationToID
        drRow(3) = m_lngTransactionLocationFromID
        drRow(4) = m_lngAssetID
        drRow(5) = m_lngUserID
        drRow(6) = m_lngReasonID
        drRow(7) = m_strTransactionComments
        drRow(8) = m_lngTransactionTypeID
        drRow(9) = m_strTransactionPO
        drRow(10) = m_strTransactionInvoice
        drRow(11) = m_intTransactionAssignedTo
        drRow(12) = m_intTransactionCost
        drRow(13) = m_strTransactionAssignedType
        drRow(14) = m_lngContactID
        drRow(15) = m_blnTransactionIsCurrent
        drRow(16) = If(m_blnTransactionIsCost.HasValue, m_blnTransactionIsCost.Value, DBNull.Value)
        drRow(17) = If(m_blnTransactionIsUpdated.HasValue, m_blnTransactionIsUpdated.Value, DBNull.Value)
        drRow(18) = If(m_dTransactionDue.HasValue, m_dTransactionDue.Value, DBNull.Value)
        drRow(19) = m_gTransactionGuid
    End Sub

    ''' <summary>
    ''' The bulk-delete table has one column, the ID.
    ''' </summary>
    Protected Sub SetRowDelete(drRow As DataRow)
        drRow(0) = m_lngTransactionID
    End Sub

#End Region

#Region "Public Shared Methods"

#Region "Synchronous"

    ''' <summary>
    ''' SQL Server returns rowversion as 8 big-endian bytes. On a little-endian machine, reversing
    ''' them lets BitConverter read the number. For example, 00 00 00 00 00 00 07 D1 becomes D1 07
    ''' 00 00 00 00 00 00, which reads as 2001. The reversal changes the caller's array in place. An
    ''' array shorter than 8 bytes, or Nothing, throws.
    ''' </summary>
    Private Shared Function GetRowVersion(abytInput As Byte()) As ULong
        Array.Reverse(abytInput)
        Return BitConverter.ToUInt64(abytInput, 0)
    End Function

    ''' <summary>
    ''' Passing no filters, parameters or sort fragments gives every row of eaTransaction, in
    ''' whatever order the server returns them.
    ''' </summary>
    Public Shared Function LoadAll(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As List(Of DbTransaction)
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing,
            scConnection, stTransaction)

            Return LoadFromCommandList(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' The ID is passed as a BigInt parameter, not written into the SQL text. The result is the
    ''' first matching row, or Nothing when no row has that ID.
    ''' </summary>
    Public Shared Function LoadByID(lngTransactionID As Long, scConnection As SqlConnection,
        Optional stTransaction As SqlTransaction = Nothing) As DbTransaction

        Using scCommand As SqlCommand = CreateSelect(New String() {"[TransactionID] = @TransactionID"},
            New SqlParameter() {CreateParam("@TransactionID", SqlDbType.BigInt, lngTransactionID)},
            Nothing, scConnection, stTransaction)

            Return LoadFromCommand(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Writes one record. A new record is inserted, an existing dirty record is updated, and a
    ''' clean existing record causes no database call.
    ''' </summary>
    Public Sub Save(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing)
        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)
                Using drReader As SqlDataReader = scCommand.ExecuteReader

                    Try
                        If drReader.Read() Then
                            ' The first result column is the ID and the second is the row version,
                            ' following the column order of the @Output table in CreateInsert.
                            TransactionID = drReader(0)
                            TransactionRowVersion = GetRowVersion(drReader(1))
                        End If
                    Finally
                        drReader.Close()
                    End Try
                End Using
                ' The flags are cleared only after the reader has been read and closed. If the
                ' insert throws, the record stays new and a retry inserts it again.
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        ElseIf m_blnIsDirty Then
            Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scCommand)
                ' ExecuteScalar returns the first column of the first row of @Output, which is the
                ' new row version. If no row has this ID, nothing is output, ExecuteScalar yields
                ' Nothing, GetRowVersion throws, and the flags stay set.
                TransactionRowVersion = GetRowVersion(scCommand.ExecuteScalar())
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Sub

    ''' <summary>
    ''' A record that was never saved has no row, so no call is made for it. Neither flag is changed
    ''' here.
    ''' </summary>
    Public Sub Delete(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing)
        If Not m_blnIsNew Then
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)
                scCommand.ExecuteNonQuery()
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Sends only records that are new or dirty. Records left out keep their flags and are not part
    ''' of the MERGE. The array handed to BulkMerge keeps list order, which is what record indexes
    ''' refer to.
    ''' </summary>
    Public Shared Function Save(lstRecords As List(Of DbTransaction), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Changes
        Dim items As New LinkedList(Of DbTransaction)
        For Each rec In lstRecords
            If rec.m_blnIsNew OrElse rec.m_blnIsDirty Then items.AddLast(rec)
        Next

        ' Insert and update are enabled and delete is disabled, so rows of eaTransaction that are
        ' missing from the list are left in place.
        Return BulkMerge(items.ToArray, True, True, False, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Sends every record with delete enabled, so after the MERGE the table holds exactly the
    ''' listed IDs. Rows whose ID is not in the list are deleted, and an empty list deletes every
    ''' row of eaTransaction.
    ''' </summary>
    Public Shared Function Sync(lstRecords As List(Of DbTransaction), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Changes
        Return BulkMerge(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Deletes by ID alone. A record that was never saved still sends its current ID, and the flags
    ''' of the records are not changed.
    ''' </summary>
    Public Shared Function Delete(lstRecords As List(Of DbTransaction), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Integer
        Return BulkDelete(lstRecords.ToArray, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Runs the full bulk path in order: create #Source, upload the records, build and run the
    ''' MERGE, copy back results, drop #Source. Every step uses the same connection, because a #
    ''' temp table is visible only to the session that created it.
    ''' </summary>
    Private Shared Function BulkMerge(atRecords As DbTransaction(), blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean,
        scConnection As SqlConnection, stTransaction As SqlTransaction) As Changes

        ' Creating the table stays outside the Try. If creation fails, there is no table, and the
        ' Finally does not try to drop one.
        CreateMergeSourceTempTable(scConnection, stTransaction)

        Dim stats As Changes
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                stats = ProcessMerge(atRecords, scMerge, scConnection, stTransaction)
            End Using

        Finally
            ' The drop runs even when the upload or merge throws. Otherwise #Source would stay on
            ' the session, and the next CREATE TABLE [#Source] on that connection would fail
            ' because the name already exists.
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' Reached only when the MERGE succeeded. Every record in the array is marked saved,
        ' including matched records whose values were unchanged and produced no output row.
        For Each rec In atRecords
            rec.m_blnIsNew = False
            rec.m_blnIsDirty = False
        Next
        Return stats
    End Function

    ''' <summary>
    ''' Uploads the IDs to a one-column #Source and deletes the matching rows with a join. It
    ''' returns the number of rows the DELETE affected.
    ''' </summary>
    Private Shared Function BulkDelete(atRecords As DbTransaction(), scConnection As SqlConnection, stTransaction As SqlTransaction) As Integer
        CreateDeleteSourceTempTable(scConnection, stTransaction)

        Try
            Using dtSource As DataTable = CreateBulkDeleteTable()
                For Each rec In atRecords
                    Dim r As DataRow = dtSource.NewRow
                    rec.SetRowDelete(r)
                    dtSource.Rows.Add(r)
                Next

                Using sbc As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    ' #Source is a session temp table. SqlBulkCopy writes to it only because it is
                    ' built on the same connection and transaction that created the table.
                    sbc.DestinationTableName = "#Source"
                    For Each c As DataColumn In dtSource.Columns
                        sbc.ColumnMappings.Add(New SqlBulkCopyColumnMapping(c.ColumnName, c.ColumnName))
                    Next
                    sbc.WriteToServer(dtSource)
                End Using
            End Using

            Using cmd As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                ' If the same ID appears twice in the list, the target row is still deleted only
                ' once, so the count can be smaller than the list length.
                Return cmd.ExecuteNonQuery
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
    End Function

    Private Shared Function ProcessMerge(atRecords As DbTransaction(), scMerge As SqlCommand,
        scConnection As SqlConnection, stTransaction As SqlTransaction) As Changes

        Dim updated, inserted, deleted As Integer

        Using drReader As SqlDataReader = scMerge.ExecuteReader
            Try
                While drReader.Read
                    ' A deleted row has no source row, so its __RecordIndex__ is NULL. Such rows
                    ' are only counted, and no record is touched.
                    If Not drReader.IsDBNull(3) Then
                        ' The index is the identity value #Source gave the uploaded row. Counting
                        ' starts at 0 in upload order, so an index of 2 selects atRecords(2), the
                        ' third record uploaded.
                        Dim rec As DbTransaction = atRecords(drReader(3))
                        rec.TransactionID = drReader(0)
                        rec.TransactionRowVersion = GetRowVersion(drReader(1))
                    End If
                    ' $action yields INSERT, UPDATE or DELETE. Lowercasing with the invariant
                    ' culture makes the match independent of case and of the current culture.
                    Select Case CStr(drReader(2)).ToLowerInvariant
                        Case "insert" : inserted += 1
                        Case "update" : updated += 1
                        Case "delete" : deleted += 1
                    End Select
                End While
            Finally
                drReader.Close()
            End Try
        End Using

        Return New Changes(inserted, updated, deleted)
    End Function

    ''' <summary>
    ''' Copies every record into #Source through an in-memory DataTable. Row order follows the
    ''' array, which is the order ProcessMerge indexes into.
    ''' </summary>
    Private Shared Sub UploadMergeRecordsToTemp(atRecords As DbTransaction(), scConnection As SqlConnection, stTransaction As SqlTransaction)
        Using dtSource As DataTable = CreateBulkMergeTable()
            For Each rec In atRecords
                Dim r As DataRow = dtSource.NewRow
                rec.SetRowMerge(r)
                dtSource.Rows.Add(r)
            Next

            Using sbc As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                sbc.DestinationTableName = "#Source"
                ' Mapping columns by name leaves out __RecordIndex__, which the DataTable does not
                ' have. The temp table's identity therefore numbers the rows as they arrive.
                For Each c As DataColumn In dtSource.Columns
                    sbc.ColumnMappings.Add(New SqlBulkCopyColumnMapping(c.ColumnName, c.ColumnName))
                Next
                sbc.WriteToServer(dtSource)
            End Using
        End Using
    End Sub

    Protected Shared Sub CreateMergeSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        ' The columns mirror eaTransaction without the row version. __RecordIndex__ is IDENTITY(0,
        ' 1), so uploaded rows get 0, 1, 2 and so on, matching array positions. String columns are
        ' NVARCHAR(MAX) so that no uploaded value is cut short.
        Dim sql As String = "CREATE TABLE [#Source] ([TransactionID] BIGINT, [TransactionDate] DATETIME, [TransactionLocationToID] BIGINT, " & _
            "[TransactionLocationFromID] BIGINT, [AssetID] BIGINT, [UserID] BIGINT, [ReasonID] BIGINT, [TransactionComments] NVARCHAR(MAX), " & _
            "[TransactionTypeID] BIGINT, [TransactionPO] NVARCHAR(MAX), [TransactionInvoice] NVARCHAR(MAX), [TransactionAssignedTo] INT, " & _
            "[TransactionCost] INT, [TransactionAssignedType] NVARCHAR(MAX), [ContactID] BIGINT, [TransactionIsCurrent] BIT, " & _
            "[TransactionIsCost] BIT, [TransactionIsUpdated] BIT, [TransactionDue] DATETIME, [TransactionGuid] UNIQUEIDENTIFIER, " & _
            "[__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCommand As SqlCommand = New SqlCommand(sql, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Only the ID is needed, because the delete joins on it alone.
    ''' </summary>
    Protected Shared Sub CreateDeleteSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim sql As String = "CREATE TABLE [#Source] ([TransactionID] BIGINT)"

        Using scCommand As SqlCommand = New SqlCommand(sql, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Both bulk paths create a table under the same name, so one drop serves both.
    ''' </summary>
    Protected Shared Sub DropSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
        Dim sql As String = "DROP TABLE [#Source]"

        Using scCommand As SqlCommand = New SqlCommand(sql, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Column names must match #Source, because the bulk copy maps columns by name. The DataTable
    ''' name is only a label and is not used as a destination.
    ''' </summary>
    Private Shared Function CreateBulkMergeTable() As DataTable
        Dim dtTable As New DataTable("eaTransaction")
        dtTable.Columns.Add("TransactionID", GetType(Long))
        dtTable.Columns.Add("TransactionDate", GetType(DateTime))
        dtTable.Columns.Add("TransactionLocationToID", GetType(Long))
        dtTable.Columns.Add("TransactionLocationFromID", GetType(Long))
        dtTable.Columns.Add("AssetID", GetType(Long))
        dtTable.Columns.Add("UserID", GetType(Long))
        dtTable.Columns.Add("ReasonID", GetType(Long))
        dtTable.Columns.Add("TransactionComments", GetType(String))
        dtTable.Columns.Add("TransactionTypeID", GetType(Long))
        dtTable.Columns.Add("TransactionPO", GetType(String))
        dtTable.Columns.Add("TransactionInvoice", GetType(String))
        dtTable.Columns.Add("TransactionAssignedTo", GetType(Integer))
        dtTable.Columns.Add("TransactionCost", GetType(Integer))
        dtTable.Columns.Add("TransactionAssignedType", GetType(String))
        dtTable.Columns.Add("ContactID", GetType(Long))
        dtTable.Columns.Add("TransactionIsCurrent", GetType(Boolean))
        dtTable.Columns.Add("TransactionIsCost", GetType(Boolean))
        dtTable.Columns.Add("TransactionIsUpdated", GetType(Boolean))
        dtTable.Columns.Add("TransactionDue", GetType(DateTime))
        dtTable.Columns.Add("TransactionGuid", GetType(Guid))
        Return dtTable
    End Function

    ''' <summary>
    ''' Holds only the ID column that SetRowDelete fills.
    ''' </summary>
    Private Shared Function CreateBulkDeleteTable() As DataTable
        Dim dtTable As New DataTable("eaTransaction")
        dtTable.Columns.Add("TransactionID", GetType(Long))
        Return dtTable
    End Function

    ''' <summary>
    ''' Reads at most one row. The result is Nothing when the command returns no rows, and any
    ''' further rows are ignored.
    ''' </summary>
    Protected Shared Function LoadFromCommand(scCommand As SqlCommand) As DbTransaction
        Dim recObject As DbTransaction = Nothing

        Using drReader As SqlDataReader = scCommand.ExecuteReader

            Try
                If drReader.Read() Then
                    recObject = New DbTransaction(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return recObject
    End Function

    ''' <summary>
    ''' Each row becomes a new record with both flags False. An empty result gives an empty list,
    ''' never Nothing.
    ''' </summary>
    Protected Shared Function LoadFromCommandList(scCommand As SqlCommand) As List(Of DbTransaction)
        Dim lstResults As New List(Of DbTransaction)

        Using drReader As SqlDataReader = scCommand.ExecuteReader

            Try
                While drReader.Read
                    lstResults.Add(New DbTransaction(drReader))
                End While
            Finally
                drReader.Close()
            End Try
        End Using

        Return lstResults
    End Function

    ''' <summary>
    ''' The value is set after the type is given, so the parameter keeps the stated SqlDbType
    ''' instead of one inferred from the value.
    ''' </summary>
    Protected Shared Function CreateParam(strName As String, sdtType As SqlDbType, objValue As Object) As SqlParameter
        Return New SqlParameter(strName, sdtType) With {
            .Value = objValue
        }
    End Function

    ''' <summary>
    ''' Builds the base SELECT in Ordinals order and appends optional filters and sort keys.
    ''' Fragments are inserted into the SQL text verbatim, so any values must go through aspParams.
    ''' Nothing or empty arrays add nothing.
    ''' </summary>
    Protected Shared Function CreateSelect(astrWhere As String(), aspParams As SqlParameter(),
        astrSort As String(), scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand

        Dim strSelect As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], " & _
        "[UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], " & _
        "[TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated], " & _
        "[TransactionDue], [TransactionGuid], [TransactionRowVersion]" & vbCrLf & _
        "FROM [eaTransaction]"

        If Not astrWhere Is Nothing AndAlso astrWhere.Length > 0 Then
            ' Each filter is wrapped in parentheses and joined with AND. For example, {"A = 1", "B
            ' = 2 OR C = 3"} gives WHERE (A = 1) AND (B = 2 OR C = 3), so an OR inside one
            ' fragment cannot leak into the others.
            strSelect &= vbCrLf & "WHERE (" & String.Join(")" & vbCrLf & "AND (", astrWhere) & ")"
        End If

        If Not astrSort Is Nothing AndAlso astrSort.Length > 0 Then
            ' Sort fragments are joined with commas in the given order, for example
            ' {"[TransactionDate] DESC", "[TransactionID]"}.
            strSelect &= vbCrLf & "ORDER BY " & String.Join(", ", astrSort)
        End If

        Dim scCommand As SqlCommand = New SqlCommand(strSelect, scConnection, stTransaction)
        ' The same number as SQLTIMEOUT, in seconds.
        scCommand.CommandTimeout = 30000

        If Not aspParams Is Nothing AndAlso aspParams.Length > 0 Then
            scCommand.Parameters.AddRange(aspParams)
        End If

        Return scCommand
    End Function

    ''' <summary>
    ''' Inserts one row and returns its generated ID and row version as a one-row result. Sending
    ''' OUTPUT through a table variable and then selecting it keeps the statement valid even if
    ''' eaTransaction has enabled triggers, which a bare OUTPUT clause would not allow.
    ''' </summary>
    Private Shared Function CreateInsert(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strInsert As String = "DECLARE @Output TABLE([TransactionID] BIGINT, [TransactionRowVersion] VARBINARY(8));" & vbCrLf & _
            "INSERT INTO [eaTransaction] ([TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], " & _
            "[ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], " & _
            "[TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated], " & _
            "[TransactionDue], [TransactionGuid])" & vbCrLf & _
            "OUTPUT INSERTED.[TransactionID], INSERTED.[TransactionRowVersion] INTO @Output" & vbCrLf & _
            "VALUES (@TransactionDate, @TransactionLocationToID, @TransactionLocationFromID, @AssetID, @UserID, @ReasonID, @TransactionComments, " & _
            "@TransactionTypeID, @TransactionPO, @TransactionInvoice, @TransactionAssignedTo, @TransactionCost, @TransactionAssignedType, @ContactID, " & _
            "@TransactionIsCurrent, @TransactionIsCost, @TransactionIsUpdated, @TransactionDue, @TransactionGuid);" & vbCrLf & _
            "SELECT * FROM @Output"

        Dim scCommand As New SqlCommand(strInsert, scConnection, stTransaction) With {
            .CommandTimeout = SQLTIMEOUT
        }
        ' The parameters are added in the order SetParamsInsert fills them by position. The
        ' NVarChar parameters have no size, so the client infers one from each value.
        scCommand.Parameters.Add("@TransactionDate", SqlDbType.DateTime)
        scCommand.Parameters.Add("@TransactionLocationToID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@TransactionLocationFromID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@UserID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@ReasonID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@TransactionComments", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@TransactionPO", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@TransactionInvoice", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@TransactionAssignedTo", SqlDbType.Int)
        scCommand.Parameters.Add("@TransactionCost", SqlDbType.Int)
        scCommand.Parameters.Add("@TransactionAssignedType", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@TransactionIsCurrent", SqlDbType.Bit)
        scCommand.Parameters.Add("@TransactionIsCost", SqlDbType.Bit)
        scCommand.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit)
        scCommand.Parameters.Add("@TransactionDue", SqlDbType.DateTime)
        scCommand.Parameters.Add("@TransactionGuid", SqlDbType.UniqueIdentifier)
        Return scCommand
    End Function

    Private Shared Function CreateUpdate(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strUpdate As String = "DECLARE @Output TABLE([TransactionRowVersion] VARBINARY(8));" & vbCrLf & _
            "UPDATE [eaTransaction]" & vbCrLf & _
            "SET [TransactionDate] = @TransactionDate, [TransactionLocationToID] = @TransactionLocationToID, " & _
            "[TransactionLocationFromID] = @TransactionLocationFromID, [AssetID] = @AssetID, [UserID] = @UserID, " & _
            "[ReasonID] = @ReasonID, [TransactionComments] = @TransactionComments, [TransactionTypeID] = @TransactionTypeID, " & _
            "[TransactionPO] = @TransactionPO, [TransactionInvoice] = @TransactionInvoice, [TransactionAssignedTo] = @TransactionAssignedTo, " & _
            "[TransactionCost] = @TransactionCost, [TransactionAssignedType] = @TransactionAssignedType, [ContactID] = @ContactID, " & _
            "[TransactionIsCurrent] = @TransactionIsCurrent, [TransactionIsCost] = @TransactionIsCost, [TransactionIsUpdated] = @TransactionIsUpdated, " & _
            "[TransactionDue] = @TransactionDue, [TransactionGuid] = @TransactionGuid" & vbCrLf & _
            "OUTPUT INSERTED.[TransactionRowVersion] INTO @Output" & vbCrLf & _
            "WHERE [TransactionID] = @TransactionID;" & vbCrLf & _
            "SELECT * FROM @Output"

        Dim scCommand As New SqlCommand(strUpdate, scConnection, stTransaction) With {
            .CommandTimeout = SQLTIMEOUT
        }
        ' The ID parameter comes first to match position 0 in SetParamsUpdate.
        scCommand.Parameters.Add("@TransactionID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@TransactionDate", SqlDbType.DateTime)
        scCommand.Parameters.Add("@TransactionLocationToID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@TransactionLocationFromID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@UserID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@ReasonID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@TransactionComments", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@TransactionTypeID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@TransactionPO", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@TransactionInvoice", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@TransactionAssignedTo", SqlDbType.Int)
        scCommand.Parameters.Add("@TransactionCost", SqlDbType.Int)
        scCommand.Parameters.Add("@TransactionAssignedType", SqlDbType.NVarChar)
        scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt)
        scCommand.Parameters.Add("@TransactionIsCurrent", SqlDbType.Bit)
        scCommand.Parameters.Add("@TransactionIsCost", SqlDbType.Bit)
        scCommand.Parameters.Add("@TransactionIsUpdated", SqlDbType.Bit)
        scCommand.Parameters.Add("@TransactionDue", SqlDbType.DateTime)
        scCommand.Parameters.Add("@TransactionGuid", SqlDbType.UniqueIdentifier)
        Return scCommand
    End Function

    ''' <summary>
    ''' Deletes at most one row, because the WHERE clause compares the ID.
    ''' </summary>
    Private Shared Function CreateDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strDelete As String = "DELETE FROM [eaTransaction]" & vbCrLf & _
            "WHERE [TransactionID] = @TransactionID"

        Dim scCommand As New SqlCommand(strDelete, scConnection, stTransaction) With {
            .CommandTimeout = SQLTIMEOUT
        }
        scCommand.Parameters.Add("@TransactionID", SqlDbType.BigInt)
        Return scCommand
    End Function

    ''' <summary>
    ''' Builds the MERGE text from the flags. Without partition fields, a source row matches a table
    ''' row only by TransactionID. Both shown callers pass Nothing for the partition fields.
    ''' </summary>
    Private Shared Function CreateBulkMerge(blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, astrPartitionFields As String(),
        scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand

        ' The @Output column order (ID, row version, action, record index) is the order in which
        ' ProcessMerge reads positions 0 to 3.
        Dim strMerge As String = "DECLARE @Output TABLE([TransactionID] BIGINT, [TransactionRowVersion] VARBINARY(8), [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbCrLf & _
            "MERGE INTO [eaTransaction] AS d" & vbCrLf & _
            "USING [#Source] AS s" & vbCrLf & _
            "ON (d.[TransactionID] = s.[TransactionID])" & vbCrLf

        ' Each partition field adds an equality between target and source to the ON clause.
        If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then
            strMerge &= "AND (" & String.Join(") AND (", (From strField As String In astrPartitionFields Select "d.[" & strField & "] = s.[" & strField & "]").ToArray) & ")" & vbCrLf
        End If

        ' Source rows whose ID matches no existing row are inserted. The ID is not in the column
        ' list, so the server assigns it, and a new record's own ID value is never written.
        If blnInsert Then
            strMerge &= "WHEN NOT MATCHED BY TARGET" & vbCrLf
            strMerge &= "    THEN INSERT ([TransactionDate], [TransactionLocationToID], [TransactionLocationFromID], [AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID], [TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost], [TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost], [TransactionIsUpdated], [TransactionDue], [TransactionGuid])" & vbCrLf
            strMerge &= "    VALUES (s.[TransactionDate], s.[TransactionLocationToID], s.[TransactionLocationFromID], s.[AssetID], s.[UserID], s.[ReasonID], s.[TransactionComments], s.[TransactionTypeID], s.[TransactionPO], s.[TransactionInvoice], s.[TransactionAssignedTo], s.[TransactionCost], s.[TransactionAssignedType], s.[ContactID], s.[TransactionIsCurrent], s.[TransactionIsCost], s.[TransactionIsUpdated], s.[TransactionDue], s.[TransactionGuid])" & vbCrLf
        End If

        ' Target rows that no source row matches are deleted. With partition fields, deletion is
        ' limited to rows whose fields equal the @-parameters named after them.
        If blnDelete Then
            If Not astrPartitionFields Is Nothing AndAlso astrPartitionFields.Length > 0 Then
                strMerge &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", (From strField As String In astrPartitionFields Select "d.[" & strField & "] = @" & strField).ToArray) & ")" & vbCrLf
            Else
                strMerge &= "WHEN NOT MATCHED BY SOURCE" & vbCrLf
            End If
            strMerge &= "    THEN DELETE" & vbCrLf
        End If

        ' A matched row is updated only when at least one column differs. Identical rows produce
        ' no UPDATE and no output row.
        If blnUpdate Then
            ' Each column test counts two NULLs as equal and a NULL against a value as different.
            ' Plain = would give UNKNOWN for NULLs and skip the update. String comparisons use
            ' COLLATE DATABASE_DEFAULT, because #Source columns take tempdb's collation, which can
            ' differ from the database's and raise a collation conflict.
            strMerge &= "WHEN MATCHED AND ((NOT ((d.[TransactionDate] IS NOT NULL AND s.[TransactionDate] IS NOT NULL AND d.[TransactionDate] = s.[TransactionDate]) OR (d.[TransactionDate] IS NULL AND s.[TransactionDate] IS NULL))) OR (NOT ((d.[TransactionLocationToID] IS NOT NULL AND s.[TransactionLocationToID] IS NOT NULL AND d.[TransactionLocationToID] = s.[TransactionLocationToID]) OR (d.[TransactionLocationToID] IS NULL AND s.[TransactionLocationToID] IS NULL))) OR (NOT ((d.[TransactionLocationFromID] IS NOT NULL AND s.[TransactionLocationFromID] IS NOT NULL AND d.[TransactionLocationFromID] = s.[TransactionLocationFromID]) OR (d.[TransactionLocationFromID] IS NULL AND s.[TransactionLocationFromID] IS NULL))) OR (NOT ((d.[AssetID] IS NOT NULL AND s.[AssetID] IS NOT NULL AND d.[AssetID] = s.[AssetID]) OR (d.[AssetID] IS NULL AND s.[AssetID] IS NULL))) OR (NOT ((d.[UserID] IS NOT NULL AND s.[UserID] IS NOT NULL AND d.[UserID] = s.[UserID]) OR (d.[UserID] IS NULL AND s.[UserID] IS NULL))) OR (NOT ((d.[ReasonID] IS NOT NULL AND s.[ReasonID] IS NOT NULL AND d.[ReasonID] = s.[ReasonID]) OR (d.[ReasonID] IS NULL AND s.[ReasonID] IS NULL))) OR (NOT ((d.[TransactionComments] IS NOT NULL AND s.[TransactionComments] IS NOT NULL AND d.[TransactionComments] COLLATE DATABASE_DEFAULT = s.[TransactionComments] COLLATE DATABASE_DEFAULT) OR (d.[TransactionComments] IS NULL AND s.[TransactionComments] IS NULL))) OR (NOT ((d.[TransactionTypeID] IS NOT NULL AND s.[TransactionTypeID] IS NOT NULL AND d.[TransactionTypeID] = s.[TransactionTypeID]) OR (d.[TransactionTypeID] IS NULL AND s.[TransactionTypeID] IS NULL))) OR (NOT ((d.[TransactionPO] IS NOT NULL AND s.[TransactionPO] IS NOT NULL AND d.[TransactionPO] COLLATE DATABASE_DEFAULT = s.[TransactionPO] COLLATE DATABASE_DEFAULT) OR (d.[TransactionPO] IS NULL AND s.[TransactionPO] IS NULL))) OR (NOT ((d.[TransactionInvoice] IS NOT NULL AND s.[TransactionInvoice] IS NOT NULL AND d.[TransactionInvoice] COLLATE DATABASE_DEFAULT = s.[TransactionInvoice] COLLATE DATABASE_DEFAULT) OR (d.[TransactionInvoice] IS NULL AND s.[TransactionInvoice] IS NULL))) OR (NOT ((d.[TransactionAssignedTo] IS NOT NULL AND s.[TransactionAssignedTo] IS NOT NULL AND d.[TransactionAssignedTo] = s.[TransactionAssignedTo]) OR (d.[TransactionAssignedTo] IS NULL AND s.[TransactionAssignedTo] IS NULL))) OR (NOT ((d.[TransactionCost] IS NOT NULL AND s.[TransactionCost] IS NOT NULL AND d.[TransactionCost] = s.[TransactionCost]) OR (d.[TransactionCost] IS NULL AND s.[TransactionCost] IS NULL))) OR (NOT ((d.[TransactionAssignedType] IS NOT NULL AND s.[TransactionAssignedType] IS NOT NULL AND d.[TransactionAssignedType] COLLATE DATABASE_DEFAULT = s.[TransactionAssignedType] COLLATE DATABASE_DEFAULT) OR (d.[TransactionAssignedType] IS NULL AND s.[TransactionAssignedType] IS NULL))) OR (NOT ((d.[ContactID] IS NOT NULL AND s.[ContactID] IS NOT NULL AND d.[ContactID] = s.[ContactID]) OR (d.[ContactID] IS NULL AND s.[ContactID] IS NULL))) OR (NOT ((d.[TransactionIsCurrent] IS NOT NULL AND s.[TransactionIsCurrent] IS NOT NULL AND d.[TransactionIsCurrent] = s.[TransactionIsCurrent]) OR (d.[TransactionIsCurrent] IS NULL AND s.[TransactionIsCurrent] IS NULL))) OR (NOT ((d.[TransactionIsCost] IS NOT NULL AND s.[TransactionIsCost] IS NOT NULL AND d.[TransactionIsCost] = s.[TransactionIsCost]) OR (d.[TransactionIsCost] IS NULL AND s.[TransactionIsCost] IS NULL))) OR (NOT ((d.[TransactionIsUpdated] IS NOT NULL AND s.[TransactionIsUpdated] IS NOT NULL AND d.[TransactionIsUpdated] = s.[TransactionIsUpdated]) OR (d.[TransactionIsUpdated] IS NULL AND s.[TransactionIsUpdated] IS NULL))) OR (NOT ((d.[TransactionDue] IS NOT NULL AND s.[TransactionDue] IS NOT NULL AND d.[TransactionDue] = s.[TransactionDue]) OR (d.[TransactionDue] IS NULL AND s.[TransactionDue] IS NULL))) OR (NOT ((d.[TransactionGuid] IS NOT NULL AND s.[TransactionGuid] IS NOT NULL AND d.[TransactionGuid] = s.[TransactionGuid]) OR (d.[TransactionGuid] IS NULL AND s.[TransactionGuid] IS NULL))))" & vbCrLf
            strMerge &= "    THEN UPDATE SET d.[TransactionDate] = s.[TransactionDate], d.[TransactionLocationToID] = s.[TransactionLocationToID], d.[TransactionLocationFromID] = s.[TransactionLocationFromID], d.[AssetID] = s.[AssetID], d.[UserID] = s.[UserID], d.[ReasonID] = s.[ReasonID], d.[TransactionComments] = s.[TransactionComments], d.[TransactionTypeID] = s.[TransactionTypeID], d.[TransactionPO] = s.[TransactionPO], d.[TransactionInvoice] = s.[TransactionInvoice], d.[TransactionAssignedTo] = s.[TransactionAssignedTo], d.[TransactionCost] = s.[TransactionCost], d.[TransactionAssignedType] = s.[TransactionAssignedType], d.[ContactID] = s.[ContactID], d.[TransactionIsCurrent] = s.[TransactionIsCurrent], d.[TransactionIsCost] = s.[TransactionIsCost], d.[TransactionIsUpdated] = s.[TransactionIsUpdated], d.[TransactionDue] = s.[TransactionDue], d.[TransactionGuid] = s.[TransactionGuid]" & vbCrLf
        End If

        ' INSERTED values are NULL for deleted rows, and s.[__RecordIndex__] is NULL when there
        ' was no source row. ProcessMerge relies on that to tell deletes apart.
        strMerge &= "OUTPUT INSERTED.[TransactionID], INSERTED.[TransactionRowVersion], $action, s.[__RecordIndex__] INTO @Output;" & vbCrLf
        strMerge &= "SELECT * FROM @Output"

        Return New SqlCommand(strMerge, scConnection, stTransaction) With {
            .CommandTimeout = SQLTIMEOUT
        }
    End Function

    ''' <summary>
    ''' An inner join deletes only rows whose ID appears in #Source. IDs with no matching row are
    ''' skipped without error.
    ''' </summary>
    Private Shared Function CreateBulkDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
        Dim strMerge As String = "DELETE d" & vbCrLf & _
            "FROM [eaTransaction] d" & vbCrLf & _
            "INNER JOIN [#Source] s ON d.[TransactionID] = s.[TransactionID]"

        Return New SqlCommand(strMerge, scConnection, stTransaction) With {
            .CommandTimeout = SQLTIMEOUT
        }
    End Function

#End Region

#Region "Asynchronous"

    ''' <summary>
    ''' Async form of LoadAll. The command is disposed only after the awaited read finishes.
    ''' </summary>
    Public Shared Async Function LoadAllAsync(scConnection As SqlConnection,
        Optional stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbTransaction))

        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Async form of LoadByID, with the same BigInt parameter and the same Nothing-when-missing
    ''' result.
    ''' </summary>
    Public Shared Async Function LoadByIDAsync(lngTransactionID As Long,
        scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of DbTransaction)

        Using scCommand As SqlCommand = CreateSelect(New String() {"[TransactionID] = @TransactionID"},
            New SqlParameter() {CreateParam("@TransactionID", SqlDbType.BigInt, lngTransactionID)},
            Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandAsync(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Follows the same rules as Save: insert when new, update when dirty, otherwise nothing. The
    ''' flags are cleared only after the awaited database work succeeds.
    ''' </summary>
    Public Async Function SaveAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task
        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)
                Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
                    Try
                        ' Column 0 is the generated ID and column 1 the row version, as in Save.
                        If Await drReader.ReadAsync() Then
                            TransactionID = drReader(0)
                            TransactionRowVersion = GetRowVersion(drReader(1))
                        End If
                    Finally
                        drReader.Close()
                    End Try
                End Using
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        ElseIf m_blnIsDirty Then
            Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scCommand)
                ' As in Save, an update that matches no row yields Nothing here and GetRowVersion
                ' throws, which leaves the flags set.
                TransactionRowVersion = GetRowVersion(Await scCommand.ExecuteScalarAsync())
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using
        End If
    End Function

    ''' <summary>
    ''' Async form of Delete. A record that was never saved is skipped, and the flags are not
    ''' changed.
    ''' </summary>
    Public Async Function DeleteAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task
        If Not m_blnIsNew Then
            Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
                SetParamsDelete(scCommand)
                Await scCommand.ExecuteNonQueryAsync()
            End Using
        End If
    End Function

    ''' <summary>
    ''' Async form of the list Save. Only new or dirty records are merged, with delete disabled.
    ''' </summary>
    Public Shared Async Function SaveAsync(lstRecords As List(Of DbTransaction), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        Dim items As New LinkedList(Of DbTransaction)
        For Each rec In lstRecords
            If rec.m_blnIsNew OrElse rec.m_blnIsDirty Then items.AddLast(rec)
        Next

        Return Await BulkMergeAsync(items.ToArray, True, True, False,
            scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Async form of Sync. Rows missing from the list are deleted, and an empty list clears
    ''' eaTransaction.
    ''' </summary>
    Public Shared Async Function SyncAsync(lstRecords As List(Of DbTransaction), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        Return Await BulkMergeAsync(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Async form of the list Delete. It returns the number of rows the joined DELETE affected.
    ''' </summary>
    Public Shared Async Function DeleteAsync(lstRecords As List(Of DbTransaction), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Integer)
        Return Await BulkDeleteAsync(lstRecords.ToArray, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Mirrors BulkMerge. Only the table creation and the MERGE are awaited, while the upload and
    ''' the drop run synchronously on the same connection.
    ''' </summary>
    Private Shared Async Function BulkMergeAsync(atRecords As DbTransaction(), blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Changes)
        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)

        Dim results As Changes
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)

            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                results = Await ProcessMergeAsync(atRecords, scMerge, scConnection, stTransaction)
            End Using

        Finally
            ' As in BulkMerge, #Source is dropped even when the upload or merge throws, so the
            ' connection can run another bulk call.
            DropSourceTempTable(scConnection, stTransaction)
        End Try

        ' Flags are reset only after a successful merge, and for every record in the array.
        For Each rec In atRecords
            rec.m_blnIsNew = False
            rec.m_blnIsDirty = False
        Next
        Return results
    End Function

    ''' <summary>
    ''' Mirrors BulkDelete. Table creation and the final DELETE are awaited, while the upload and
    ''' drop are synchronous.
    ''' </summary>
    Private Shared Async Function BulkDeleteAsync(atRecords As DbTransaction(), scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Integer)
        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)

        Try
            Using dtSource As DataTable = CreateBulkDeleteTable()
                For Each rec In atRecords
                    Dim r As DataRow = dtSource.NewRow
                    rec.SetRowDelete(r)
                    dtSource.Rows.Add(r)
                Next

                Using sbc As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    sbc.DestinationTableName = "#Source"
                    For Each c As DataColumn In dtSource.Columns
                        sbc.ColumnMappings.Add(New SqlBulkCopyColumnMapping(c.ColumnName, c.ColumnName))
                    Next
                    sbc.WriteToServer(dtSource)
                End Using
            End Using

            Using cmd As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                ' The returned Integer is the number of rows the DELETE affected.
                Return Await cmd.ExecuteNonQueryAsync
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
    End Function

    ''' <summary>
    ''' Same logic as ProcessMerge: write back ID and row version by record index for rows that have
    ''' one, and count each action.
    ''' </summary>
    Private Shared Async Function ProcessMergeAsync(atRecords As DbTransaction(), scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Changes)
        Dim updated, inserted, deleted As Integer

        Using drReader As SqlDataReader = Await scMerge.ExecuteReaderAsync
            Try
                While Await drReader.ReadAsync
                    If Not drReader.IsDBNull(3) Then
                        Dim rec As DbTransaction = atRecords(drReader(3))
                        rec.TransactionID = drReader(0)
                        rec.TransactionRowVersion = GetRowVersion(drReader(1))
                    End If
                    ' CType to String behaves like CStr here. The action text is lowercased before
                    ' it is compared.
                    Select Case CType(drReader(2), String).ToLowerInvariant
                        Case "insert" : inserted += 1
                        Case "update" : updated += 1
                        Case "delete" : deleted += 1
                    End Select
                End While
            Finally
                drReader.Close()
            End Try
        End Using

        Return New Changes(inserted, updated, deleted)
    End Function

    ''' <summary>
    ''' Creates the same #Source schema as CreateMergeSourceTempTable. The two definitions must stay
    ''' identical, because UploadMergeRecordsToTemp maps its columns by name.
    ''' </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Dim sql As String = "CREATE TABLE [#Source] ([TransactionID] BIGINT, [TransactionDate] DATETIME, [TransactionLocationToID] BIGINT, " & _
            "[TransactionLocationFromID] BIGINT, [AssetID] BIGINT, [UserID] BIGINT, [ReasonID] BIGINT, [TransactionComments] NVARCHAR(MAX), " & _
            "[TransactionTypeID] BIGINT, [TransactionPO] NVARCHAR(MAX), [TransactionInvoice] NVARCHAR(MAX), [TransactionAssignedTo] INT, " & _
            "[TransactionCost] INT, [TransactionAssignedType] NVARCHAR(MAX), [ContactID] BIGINT, [TransactionIsCurrent] BIT, " & _
            "[TransactionIsCost] BIT, [TransactionIsUpdated] BIT, [TransactionDue] DATETIME, [TransactionGuid] UNIQUEIDENTIFIER, " & _
            "[__RecordIndex__] BIGINT IDENTITY(0, 1))"

        Using scCommand As SqlCommand = New SqlCommand(sql, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary>
    ''' Async form of CreateDeleteSourceTempTable, with the one ID column.
    ''' </summary>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Dim sql As String = "CREATE TABLE [#Source] ([TransactionID] BIGINT)"

        Using scCommand As SqlCommand = New SqlCommand(sql, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary>
    ''' Awaitable form of DropSourceTempTable. The bulk methods shown call the synchronous form in
    ''' their Finally blocks.
    ''' </summary>
    Protected Shared Async Function DropSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
        Dim sql As String = "DROP TABLE [#Source]"

        Using scCommand As SqlCommand = New SqlCommand(sql, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync()
        End Using
    End Function

    ''' <summary>
    ''' Async form of LoadFromCommand: it returns the first row or Nothing.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandAsync(scCommand As SqlCommand) As Task(Of DbTransaction)
        Dim recObject As DbTransaction = Nothing

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync

            Try
                If Await drReader.ReadAsync() Then
                    recObject = New DbTransaction(drReader)
                End If
            Finally
                drReader.Close()
            End Try
        End Using

        Return recObject
    End Function

    ''' <summary>
    ''' Async form of LoadFromCommandList: every row becomes a clean, existing record.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandListAsync(scCommand As SqlCommand) As Task(Of List(Of DbTransaction))
        Dim lstResults As New List(Of DbTransaction)

        Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
            Try
                While Await drReader.ReadAsync
                    lstResults.Add(New DbTransaction(drReader))
                End While
            Finally
                drReader.Close()
            End Try
        End Using

        Return lstResults
    End Function

#End Region

#End Region

#Region "Private Properties"

    ''' <summary>
    ''' True only for records made with the parameterless constructor until their first successful
    ''' save. While it is set, Save inserts and Delete does nothing.
    ''' </summary>
    Private m_blnIsNew As Boolean
    ''' <summary>
    ''' Set by every property setter except the ID setter. Both Save methods, the bulk merge methods
    ''' and the reader constructor leave it False.
    ''' </summary>
    Private m_blnIsDirty As Boolean

#End Region

    ''' <summary>
    ''' Not read or written by any SQL, parameter or DataRow mapping here, and its setter neither
    ''' raises PropertyChanged nor marks the record dirty.
    ''' </summary>
    Public Property AssetGuidRef As New Guid

    ''' <summary>
    ''' Like AssetGuidRef, kept only in memory. Saving or loading never touches it.
    ''' </summary>
    Public Property IsReadytoUpload() As Boolean = False

    ''' <summary>
    ''' Filters on TransactionGuid through a UniqueIdentifier parameter. If several rows share the
    ''' value, only the first returned row is loaded.
    ''' </summary>
    Public Shared Function LoadByGuid(gidTransactionGuid As Guid, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As DbTransaction
        Using scCommand As SqlCommand = CreateSelect(New String() {"[TransactionGuid] = @TransactionGuid"},
            New SqlParameter() {CreateParam("@TransactionGuid", SqlDbType.UniqueIdentifier, gidTransactionGuid)},
            Nothing, scConnection, stTransaction)

            Return LoadFromCommand(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Loads rows for the given assets whose TransactionTypeID is 3 and whose TransactionIsCurrent
    ''' is 1. The command has no transaction and uses SELECT *, so eaTransaction's own column order
    ''' must match Ordinals.
    ''' </summary>
    Public Shared Function LoadPreviousCheckOutsByAssets(scConnection As SqlConnection, assetIDs As List(Of String)) As List(Of DbTransaction)

        ' Each ID is parsed as a Long and written back out in invariant form, so only integers
        ' reach the SQL text. For example, {"012", " 7"} becomes "12,7". A non-numeric string
        ' throws FormatException before any SQL runs, and an empty list yields IN (), which SQL
        ' Server rejects.
        Dim strAssetIDs As String = String.Join(",", assetIDs.Select(Function(strID) Long.Parse(strID, CultureInfo.InvariantCulture).ToString(CultureInfo.InvariantCulture)))
        ' The ID list is placed inside the SQL text itself, because an IN list cannot take a
        ' single parameter holding many values.
        Dim strCommand As String = String.Format("SELECT * FROM eaTransaction WHERE [AssetID] IN ({0}) AND [TransactionTypeID] = 3 AND [TransactionIsCurrent] = 1", strAssetIDs)

        ' The three-argument constructor is not used, so the command has no transaction attached.
        Using scCommand As New SqlCommand(strCommand, scConnection)
            Return LoadFromCommandList(scCommand)
        End Using

    End Function

    ''' <summary>
    ''' Returns one row per AssetID: the one with the latest TransactionDate. For an asset with rows
    ''' dated d1 &lt; d2, only the d2 row is kept. If two rows share the latest date, ROW_NUMBER
    ''' picks one of them in no defined order.
    ''' </summary>
    Public Shared Function LoadAllLatestForAssetID(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As List(Of DbTransaction)
        ' The outer SELECT lists the columns in Ordinals order, which leaves out the computed
        ' RowNum column the reader constructor would not expect.
        Dim strCommand As String = "SELECT [TransactionID], [TransactionDate], [TransactionLocationToID], [TransactionLocationFromID]," & vbCrLf &
            "[AssetID], [UserID], [ReasonID], [TransactionComments], [TransactionTypeID]," & vbCrLf &
            "[TransactionPO], [TransactionInvoice], [TransactionAssignedTo], [TransactionCost]," & vbCrLf &
            "[TransactionAssignedType], [ContactID], [TransactionIsCurrent], [TransactionIsCost]," & vbCrLf &
            "[TransactionIsUpdated], [TransactionDue], [TransactionGuid], [TransactionRowVersion]" & vbCrLf &
            "FROM (" & vbCrLf &
            vbTab & "SELECT *," & vbCrLf &
            vbTab & "ROW_NUMBER() OVER (PARTITION BY [AssetID] ORDER BY [TransactionDate] DESC) AS [RowNum]" & vbCrLf &
            vbTab & "FROM [eaTransaction]" & vbCrLf &
            ") a" & vbCrLf &
            "WHERE [RowNum] = 1"

        ' Unlike LoadPreviousCheckOutsByAssets, this command passes the caller's transaction.
        Using scCmd As SqlCommand = New SqlCommand(strCommand, scConnection, stTransaction)
            Return LoadFromCommandList(scCmd)
        End Using
    End Function

End Class
