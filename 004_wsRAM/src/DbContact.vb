' Maps rows of the xContacts table to DbContact objects and writes them back over SqlClient,
' either one record at a time or in bulk. Loading goes through CreateSelect and the reader
' constructor, which clears the object's new flag. Property setters raise PropertyChanged and mark
' the object dirty, and those two flags decide whether Save inserts, updates or does nothing. Bulk
' Save and Sync copy records into a session temporary table #Source with SqlBulkCopy, run one
' MERGE whose OUTPUT rows carry server keys back to the objects by upload position, then drop the
' table; bulk Delete follows the same pattern with a join delete. All steps of a bulk call must
' use the same open connection and optional transaction, because #Source exists only in that
' session, and each public operation has an Async twin with the same logic.
Imports System.ComponentModel
Imports System.Data.SqlClient

''' <summary>
''' Holds one contact row in fields that mirror the xContacts columns, plus two flags, new and
''' dirty, that steer the save methods. The shared members build the SQL and move data between
''' readers, commands, DataTables and these objects.
''' </summary>
Public Class DbContact
	Implements INotifyPropertyChanged

	Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged


	''' <summary>
	''' Used as CommandTimeout on every command built here. SqlCommand counts it in seconds, so a
	''' command may run 30000 s, about 8 hours 20 minutes, before it is cancelled.
	''' </summary>
	Public Const SQLTIMEOUT = 30000

#Region "Variables"
	Private m_lngContactID As Long
	Private m_strContactCode As String
	Private m_strContactPosition As String
	Private m_strContactFirstName As String
	Private m_strContactLastName As String
	Private m_strContactInitials As String
	Private m_strContactPhone1 As String
	Private m_strContactPhone2 As String
	Private m_strContactMobile As String
	Private m_strContactFax As String
	Private m_strContactEmail As String
	Private m_strContactNote As String
	Private m_blnContactIsActive As Boolean
	Private m_lngSalutationID As Long
	Private m_lngCompanyID As Long
	Private m_lngDepartmentID As Long
	''' <summary>
	''' Nothing stands for SQL NULL here. The reader constructor stores Nothing for a NULL column,
	''' and the parameter and merge-row helpers turn Nothing back into DBNull.Value.
	''' </summary>
	Private m_abytContactPicture As Byte()
	Private m_blnContactIsEmployee As Boolean
	Private m_gContactGUID As Guid
	''' <summary>
	''' Nullable so that a NULL ContactIsJob column survives a load-and-save round trip as no value
	''' rather than as False.
	''' </summary>
	Private m_blnContactIsJob As Nullable(Of Boolean)
	''' <summary>
	''' As with the picture, Nothing is written as DBNull.Value and a NULL column loads as Nothing.
	''' </summary>
	Private m_strContactRFID As String

	''' <summary>
	''' True until the record is loaded from the database or an insert or a bulk merge succeeds. While it is set, Save inserts instead of
	''' updating and the instance Delete does nothing.
	''' </summary>
	Private m_blnIsNew As Boolean = True
	''' <summary>
	''' Set by every property setter except ContactID when a value really changes, and cleared by a
	''' successful Save or bulk merge. Save skips the update when it is False, and the shared Save
	''' sends only records that are new or dirty.
	''' </summary>
	Private m_blnIsDirty As Boolean = False
#End Region

#Region "Properties"
	''' <summary>
	''' ContactID is the only property whose setter leaves the dirty flag alone, so assigning the
	''' server key after an insert or merge does not make the record look changed. It still raises
	''' PropertyChanged.
	''' </summary>
	Public Property ContactID As Long
		Get
			Return m_lngContactID
		End Get
		Set(value As Long)
			If Not Object.Equals(m_lngContactID, value) Then
				m_lngContactID = value
				RaisePropertyChanged("ContactID")
			End If
		End Set
	End Property

	Public Property ContactCode As String
		Get
			Return m_strContactCode
		End Get
		Set(value As String)
			' Object.Equals handles Nothing on either side, so setting the same value, including
			' Nothing over Nothing, neither raises PropertyChanged nor marks the record dirty. The
			' other setters follow this pattern.
			If Not Object.Equals(m_strContactCode, value) Then
				m_strContactCode = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactCode")
			End If
		End Set
	End Property

	Public Property ContactPosition As String
		Get
			Return m_strContactPosition
		End Get
		Set(value As String)
			If Not Object.Equals(m_strContactPosition, value) Then
				m_strContactPosition = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactPosition")
			End If
		End Set
	End Property

	Public Property ContactFirstName As String
		Get
			Return m_strContactFirstName
		End Get
		Set(value As String)
			If Not Object.Equals(m_strContactFirstName, value) Then
				m_strContactFirstName = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactFirstName")
			End If
		End Set
	End Property

	Public Property ContactLastName As String
		Get
			Return m_strContactLastName
		End Get
		Set(value As String)
			If Not Object.Equals(m_strContactLastName, value) Then
				m_strContactLastName = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactLastName")
			End If
		End Set
	End Property

	Public Property ContactInitials As String
		Get
			Return m_strContactInitials
		End Get
		Set(value As String)
			If Not Object.Equals(m_strContactInitials, value) Then
				m_strContactInitials = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactInitials")
			End If
		End Set
	End Property

	Public Property ContactPhone1 As String
		Get
			Return m_strContactPhone1
		End Get
		Set(value As String)
			If Not Object.Equals(m_strContactPhone1, value) Then
				m_strContactPhone1 = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactPhone1")
			End If
		End Set
	End Property

	Public Property ContactPhone2 As String
		Get
			Return m_strContactPhone2
		End Get
		Set(value As String)
			If Not Object.Equals(m_strContactPhone2, value) Then
				m_strContactPhone2 = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactPhone2")
			End If
		End Set
	End Property

	Public Property ContactMobile As String
		Get
			Return m_strContactMobile
		End Get
		Set(value As String)
			If Not Object.Equals(m_strContactMobile, value) Then
				m_strContactMobile = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactMobile")
			End If
		End Set
	End Property

	Public Property ContactFax As String
		Get
			Return m_strContactFax
		End Get
		Set(value As String)
			If Not Object.Equals(m_strContactFax, value) Then
				m_strContactFax = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactFax")
			End If
		End Set
	End Property

	Public Property ContactEmail As String
		Get
			Return m_strContactEmail
		End Get
		Set(value As String)
			If Not Object.Equals(m_strContactEmail, value) Then
				m_strContactEmail = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactEmail")
			End If
		End Set
	End Property

	Public Property ContactNote As String
		Get
			Return m_strContactNote
		End Get
		Set(value As String)
			If Not Object.Equals(m_strContactNote, value) Then
				m_strContactNote = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactNote")
			End If
		End Set
	End Property

	Public Property ContactIsActive As Boolean
		Get
			Return m_blnContactIsActive
		End Get
		Set(value As Boolean)
			If Not Object.Equals(m_blnContactIsActive, value) Then
				m_blnContactIsActive = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactIsActive")
			End If
		End Set
	End Property

	Public Property SalutationID As Long
		Get
			Return m_lngSalutationID
		End Get
		Set(value As Long)
			If Not Object.Equals(m_lngSalutationID, value) Then
				m_lngSalutationID = value
				m_blnIsDirty = True
				RaisePropertyChanged("SalutationID")
			End If
		End Set
	End Property

	Public Property CompanyID As Long
		Get
			Return m_lngCompanyID
		End Get
		Set(value As Long)
			If Not Object.Equals(m_lngCompanyID, value) Then
				m_lngCompanyID = value
				m_blnIsDirty = True
				RaisePropertyChanged("CompanyID")
			End If
		End Set
	End Property

	Public Property DepartmentID As Long
		Get
			Return m_lngDepartmentID
		End Get
		Set(value As Long)
			If Not Object.Equals(m_lngDepartmentID, value) Then
				m_lngDepartmentID = value
				m_blnIsDirty = True
				RaisePropertyChanged("DepartmentID")
			End If
		End Set
	End Property

	''' <summary>
	''' Unlike the other setters there is no equality check here, so every assignment, even of the
	''' same array, marks the record dirty and raises PropertyChanged.
	''' </summary>
	Public Property ContactPicture As Byte()
		Get
			Return m_abytContactPicture
		End Get
		Set(value As Byte())
			m_abytContactPicture = value
			m_blnIsDirty = True
			RaisePropertyChanged("ContactPicture")
		End Set
	End Property

	Public Property ContactIsEmployee As Boolean
		Get
			Return m_blnContactIsEmployee
		End Get
		Set(value As Boolean)
			If Not Object.Equals(m_blnContactIsEmployee, value) Then
				m_blnContactIsEmployee = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactIsEmployee")
			End If
		End Set
	End Property

	Public Property ContactGUID As Guid
		Get
			Return m_gContactGUID
		End Get
		Set(value As Guid)
			If Not Object.Equals(m_gContactGUID, value) Then
				m_gContactGUID = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactGUID")
			End If
		End Set
	End Property

	Public Property ContactIsJob As System.Nullable(Of Boolean)
		Get
			Return m_blnContactIsJob
		End Get
		Set(value As System.Nullable(Of Boolean))
			' An empty Nullable boxes to Nothing, so empty over empty counts as equal, while False
			' over empty counts as a change.
			If Not Object.Equals(m_blnContactIsJob, value) Then
				m_blnContactIsJob = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactIsJob")
			End If
		End Set
	End Property

	Public Property ContactRFID As String
		Get
			Return m_strContactRFID
		End Get
		Set(value As String)
			If Not Object.Equals(m_strContactRFID, value) Then
				m_strContactRFID = value
				m_blnIsDirty = True
				RaisePropertyChanged("ContactRFID")
			End If
		End Set
	End Property
#End Region

	''' <summary>
	''' A record built this way keeps m_blnIsNew True, so its first Save inserts it and the server
	''' supplies ContactID.
	''' </summary>
	Public Sub New()
	End Sub

	''' <summary>
	''' Reads the current row of a reader whose columns follow the SELECT order of CreateSelect,
	''' locating them through the Ordinals constants. The caller must already have called Read and
	''' still owns the reader.
	''' </summary>
	Protected Sub New(drReader As SqlDataReader)
		m_lngContactID = drReader(Ordinals.ContactID)
		m_strContactCode = drReader(Ordinals.ContactCode)
		m_strContactPosition = drReader(Ordinals.ContactPosition)
		m_strContactFirstName = drReader(Ordinals.ContactFirstName)
		m_strContactLastName = drReader(Ordinals.ContactLastName)
		m_strContactInitials = drReader(Ordinals.ContactInitials)
		m_strContactPhone1 = drReader(Ordinals.ContactPhone1)
		m_strContactPhone2 = drReader(Ordinals.ContactPhone2)
		m_strContactMobile = drReader(Ordinals.ContactMobile)
		m_strContactFax = drReader(Ordinals.ContactFax)
		m_strContactEmail = drReader(Ordinals.ContactEmail)
		m_strContactNote = drReader(Ordinals.ContactNote)
		m_blnContactIsActive = drReader(Ordinals.ContactIsActive)
		m_lngSalutationID = drReader(Ordinals.SalutationID)
		m_lngCompanyID = drReader(Ordinals.CompanyID)
		m_lngDepartmentID = drReader(Ordinals.DepartmentID)
		' Only the picture, ContactIsJob and ContactRFID columns are tested for DBNull. A NULL in
		' them becomes Nothing or an empty Boolean?, while the other columns are assigned straight
		' from the reader.
		m_abytContactPicture = If(drReader.IsDBNull(Ordinals.ContactPicture), Nothing, drReader(Ordinals.ContactPicture))
		m_blnContactIsEmployee = drReader(Ordinals.ContactIsEmployee)
		m_gContactGUID = drReader(Ordinals.ContactGUID)
		m_blnContactIsJob = If(drReader.IsDBNull(Ordinals.ContactIsJob), New Boolean?(), CBool(drReader(Ordinals.ContactIsJob)))
		m_strContactRFID = If(drReader.IsDBNull(Ordinals.ContactRFID), Nothing, drReader(Ordinals.ContactRFID))
		' Loaded rows also start clean, since m_blnIsDirty keeps its False default and the fields
		' were set directly, bypassing the setters.
		m_blnIsNew = False
	End Sub

	''' <summary>
	''' Sends the given name as the changed property. Each setter passes its own property name as a
	''' literal, so renaming a property means changing that string too.
	''' </summary>
	Protected Sub RaisePropertyChanged(strPropertyName As String)
		RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
	End Sub

	''' <summary>
	''' Fills the parameters of a command from CreateInsert by position, so index n here must be the
	''' nth parameter added there. ContactID is absent because the database generates it, which
	''' makes index 0 ContactCode.
	''' </summary>
	Protected Sub SetParamsInsert(scCommand As SqlCommand)
		scCommand.Parameters(0).Value = m_strContactCode
		scCommand.Parameters(1).Value = m_strContactPosition
		scCommand.Parameters(2).Value = m_strContactFirstName
		scCommand.Parameters(3).Value = m_strContactLastName
		scCommand.Parameters(4).Value = m_strContactInitials
		scCommand.Parameters(5).Value = m_strContactPhone1
		scCommand.Parameters(6).Value = m_strContactPhone2
		scCommand.Parameters(7).Value = m_strContactMobile
		scCommand.Parameters(8).Value = m_strContactFax
		scCommand.Parameters(9).Value = m_strContactEmail
		scCommand.Parameters(10).Value = m_strContactNote
		scCommand.Parameters(11).Value = m_blnContactIsActive
		scCommand.Parameters(12).Value = m_lngSalutationID
		scCommand.Parameters(13).Value = m_lngCompanyID
		scCommand.Parameters(14).Value = m_lngDepartmentID
		' Nothing becomes DBNull.Value, which SqlClient sends as SQL NULL; the next two lines
		' apply the same mapping to ContactIsJob and ContactRFID.
		scCommand.Parameters(15).Value = If(m_abytContactPicture Is Nothing, DBNull.Value, m_abytContactPicture)
		scCommand.Parameters(16).Value = m_blnContactIsEmployee
		scCommand.Parameters(17).Value = m_gContactGUID
		scCommand.Parameters(18).Value = If(m_blnContactIsJob.HasValue, m_blnContactIsJob.Value, DBNull.Value)
		scCommand.Parameters(19).Value = If(m_strContactRFID Is Nothing, DBNull.Value, m_strContactRFID)
	End Sub

	Protected Sub SetParamsUpdate(scCommand As SqlCommand)
		scCommand.Parameters(0).Value = m_lngContactID
		scCommand.Parameters(1).Value = m_strContactCode
		scCommand.Parameters(2).Value = m_strContactPosition
		scCommand.Parameters(3).Value = m_strContactFirstName
		scCommand.Parameters(4).Value = m_strContactLastName
		scCommand.Parameters(5).Value = m_strContactInitials
		scCommand.Parameters(6).Value = m_strContactPhone1
		scCommand.Parameters(7).Value = m_strContactPhone2
		scCommand.Parameters(8).Value = m_strContactMobile
		scCommand.Parameters(9).Value = m_strContactFax
		scCommand.Parameters(10).Value = m_strContactEmail
		scCommand.Parameters(11).Value = m_strContactNote
		scCommand.Parameters(12).Value = m_blnContactIsActive
		scCommand.Parameters(13).Value = m_lngSalutationID
		scCommand.Parameters(14).Value = m_lngCompanyID
		scCommand.Parameters(15).Value = m_lngDepartmentID
		scCommand.Parameters(16).Value = If(m_abytContactPicture Is Nothing, DBNull.Value, m_abytContactPicture)
		scCommand.Parameters(17).Value = m_blnContactIsEmployee
		scCommand.Parameters(18).Value = m_gContactGUID
		scCommand.Parameters(19).Value = If(m_blnContactIsJob.HasValue, m_blnContactIsJob.Value, DBNull.Value)
		scCommand.Parameters(20).Value = If(m_strContactRFID Is Nothing, DBNull.Value, m_strContactRFID)
	End Sub

	Protected Sub SetParamsDelete(scCommand As SqlCommand)
		scCommand.Parameters(0).Value = m_lngContactID
	End Sub

	''' <summary>
	''' Writes into a row of the table from CreateBulkMergeTable by column index, following its
	''' column order from ContactID to ContactRFID. The key is included so the MERGE can match
	''' existing rows, and the temporary table adds the record index itself.
	''' </summary>
	Protected Sub SetRowMerge(drRow As DataRow)
		drRow(0) = m_lngContactID
		drRow(1) = m_strContactCode
		drRow(2) = m_strContactPosition
		drRow(3) = m_strContactFirstName
		drRow(4) = m_strContactLastName
		drRow(5) = m_strContactInitials
		drRow(6) = m_strContactPhone1
		drRow(7) = m_strContactPhone2
		drRow(8) = m_strContactMobile
		drRow(9) = m_strContactFax
		drRow(10) = m_strContactEmail
		drRow(11) = m_strContactNote
		drRow(12) = m_blnContactIsActive
		drRow(13) = m_lngSalutationID
		drRow(14) = m_lngCompanyID
		drRow(15) = m_lngDepartmentID
		drRow(16) = If(m_abytContactPicture Is Nothing, DBNull.Value, m_abytContactPicture)
		drRow(17) = m_blnContactIsEmployee
		drRow(18) = m_gContactGUID
		drRow(19) = If(m_blnContactIsJob.HasValue, m_blnContactIsJob.Value, DBNull.Value)
		drRow(20) = If(m_strContactRFID Is Nothing, DBNull.Value, m_strContactRFID)
	End Sub

	''' <summary>
	''' The delete table has the key column only.
	''' </summary>
	Protected Sub SetRowDelete(drRow As DataRow)
		drRow(0) = m_lngContactID
	End Sub

	''' <summary>
	''' Builds a SELECT with no WHERE or ORDER BY, so rows arrive in whatever order the server
	''' returns them. An empty table gives an empty list, not Nothing.
	''' </summary>
	Public Shared Function LoadAll(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As List(Of DbContact)
		Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
			Return LoadFromCommandList(scCommand)
		End Using
	End Function

	''' <summary>
	''' The key is passed as a BigInt parameter rather than placed in the SQL text. The result is
	''' built from the first row returned, or is Nothing when no row has that ContactID.
	''' </summary>
	Public Shared Function LoadByID(lngContactID As Long, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As DbContact
		Using scCommand As SqlCommand = CreateSelect(New String() {"[ContactID] = @ContactID"}, New SqlParameter() {CreateParam("@ContactID", SqlDbType.BigInt, lngContactID)}, Nothing, scConnection, stTransaction)
			Return LoadFromCommand(scCommand)
		End Using
	End Function


	''' <summary>
	''' Chooses the statement from the flags: a new record is inserted whatever its dirty state, a
	''' stored and dirty record is updated by ContactID, and a stored clean record sends nothing.
	''' </summary>
	Public Sub Save(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing)
		If m_blnIsNew Then
			Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
				SetParamsInsert(scCommand)
				' ExecuteScalar returns the first column of the first row, which is the key
				' captured in @Output, and assigning it through the property raises
				' PropertyChanged for ContactID. The flags change only after the statement
				' succeeds, so an exception leaves the record new.
				ContactID = scCommand.ExecuteScalar()
				m_blnIsNew = False
				m_blnIsDirty = False
			End Using
		ElseIf m_blnIsDirty Then
			' The update writes every column, not only the changed ones, keyed by ContactID. If no
			' row has that key, the statement affects nothing and no error is raised.
			Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
				SetParamsUpdate(scCommand)
				scCommand.ExecuteNonQuery()
				m_blnIsNew = False
				m_blnIsDirty = False
			End Using
		End If
	End Sub


	''' <summary>
	''' Only a stored record is deleted; a new record sends nothing. The flags are not changed
	''' afterwards, so the instance still counts as stored.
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
	''' Sends only new or dirty records to the merge, with insert and update on and delete off, so
	''' table rows missing from the list are kept. Example: of five records, two loaded and
	''' unchanged, one edited and two created with keys no stored row has, three are uploaded. The
	''' result reads Inserted 2, Updated 1, Total 3 when the edited values differ from the stored
	''' ones.
	''' </summary>
	Public Shared Function Save(lstRecords As List(Of DbContact), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Changes
		Dim atlRecords As New LinkedList(Of DbContact)
		For Each tRecord As DbContact In lstRecords
			If tRecord.m_blnIsNew OrElse tRecord.m_blnIsDirty Then atlRecords.AddLast(tRecord)
		Next

		' The LinkedList only gathers the chosen records. Its array order sets the record index
		' that the merge output uses to hand back new keys.
		Return BulkMerge(atlRecords.ToArray(), True, True, False, scConnection, stTransaction)
	End Function

	''' <summary>
	''' Uploads every record and turns on the delete branch, so the table is made to equal the list.
	''' Rows whose ContactID is not in the list are deleted, unmatched list entries are inserted,
	''' and changed ones are updated. An empty list therefore deletes every row of xContacts.
	''' </summary>
	Public Shared Function Sync(lstRecords As List(Of DbContact), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Changes
		Return BulkMerge(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)
	End Function


	''' <summary>
	''' Deletes the rows whose ContactID appears in the list, whatever the records' new flags, and
	''' returns the number of rows the server removed. Keys that are not in the table add nothing to
	''' the count.
	''' </summary>
	Public Shared Function Delete(lstRecords As List(Of DbContact), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Integer
		Return BulkDelete(lstRecords.ToArray(), scConnection, stTransaction)
	End Function

	''' <summary>
	''' Runs the whole bulk save: create #Source, upload, MERGE, read the output, drop #Source. The
	''' flags of all records are cleared only when every step succeeded, since an exception leaves
	''' the method before that loop.
	''' </summary>
	Private Shared Function BulkMerge(atRecords As DbContact(), blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, scConnection As SqlConnection, stTransaction As SqlTransaction) As Changes
		' Created outside the Try so that a failed CREATE does not lead to a DROP of a table that
		' does not exist.
		CreateMergeSourceTempTable(scConnection, stTransaction)

		Dim ctChanges As Changes
		Try
			UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
			Using scCommand As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
				ctChanges = ProcessMerge(atRecords, scCommand, scConnection, stTransaction)
			End Using
		Finally
			' Dropping in Finally frees the #Source name in this session. Without it, the next
			' bulk call on the same connection would fail when it tries to create the table again.
			DropSourceTempTable(scConnection, stTransaction)
		End Try

		' Every uploaded record is marked stored and clean, including those the MERGE left alone
		' because their values already matched.
		For Each drRecord As DbContact In atRecords
			drRecord.m_blnIsNew = False
			drRecord.m_blnIsDirty = False
		Next

		Return ctChanges
	End Function

	''' <summary>
	''' Uses the same temp-table pattern as BulkMerge with a one-column #Source: upload the keys,
	''' delete the joined rows, and drop the table even on failure. Record flags are not touched.
	''' </summary>
	Private Shared Function BulkDelete(atRecords As DbContact(), scConnection As SqlConnection, stTransaction As SqlTransaction) As Integer
		CreateDeleteSourceTempTable(scConnection, stTransaction)

		Dim intRecords As Integer
		Try
			Using tblSource = CreateBulkDeleteTable()
				Dim drRow As DataRow
				For Each drRecord As DbContact In atRecords
					drRow = tblSource.NewRow
					drRecord.SetRowDelete(drRow)
					tblSource.Rows.Add(drRow)
				Next

				' SqlBulkCopy writes into #Source through the same connection and transaction,
				' which is why the session's temporary table is visible to it. Columns are mapped
				' by name, so DataTable and temp table names must agree.
				Using scBulk As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
					scBulk.DestinationTableName = "#Source"
					For Each dcColumn As DataColumn In tblSource.Columns
						scBulk.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
					Next
					scBulk.WriteToServer(tblSource)
				End Using
			End Using

			Using scCommand As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
				' ExecuteNonQuery returns the number of rows affected by the join delete, which
				' becomes the method's result.
				intRecords = scCommand.ExecuteNonQuery()
			End Using
		Finally
			DropSourceTempTable(scConnection, stTransaction)
		End Try

		Return intRecords
	End Function

	Private Shared Function ProcessMerge(atRecords As DbContact(), scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As Changes
		Dim intInserted, intUpdated, intDeleted As Integer

		Using drMerge As SqlDataReader = scMerge.ExecuteReader()
			Try
				Dim strAction As String
				While drMerge.Read()
					' For an inserted or updated row, column 2 is the source row's __RecordIndex__
					' and column 0 is the target key, which is written into that record. Deleted
					' rows have no source row, so their index is NULL and they are only counted.
					' Example: with three records uploaded as indexes 0, 1 and 2, an output row
					' with index 2 and key 57 sets atRecords(2).ContactID to 57.
					If Not drMerge.IsDBNull(2) Then atRecords(drMerge(2)).ContactID = drMerge(0)

					' $action yields INSERT, UPDATE or DELETE; lowering it makes the comparison
					' independent of case, and any other text is ignored.
					strAction = CStr(drMerge(1)).ToLowerInvariant
					If strAction = "insert" Then
						intInserted += 1
					ElseIf strAction = "update" Then
						intUpdated += 1
					ElseIf strAction = "delete" Then
						intDeleted += 1
					End If
				End While
			Finally
				drMerge.Close()
			End Try
		End Using

		Return New Changes(intInserted, intUpdated, intDeleted)
	End Function

	''' <summary>
	''' Builds one DataTable row per record in array order and bulk copies them into #Source, whose
	''' IDENTITY(0, 1) column numbers the rows from 0 as they arrive. ProcessMerge relies on that
	''' number being the record's position in atRecords.
	''' </summary>
	Private Shared Sub UploadMergeRecordsToTemp(atRecords As DbContact(), scConnection As SqlConnection, stTransaction As SqlTransaction)
		Dim drRow As DataRow
		Using tblSource = CreateBulkMergeTable()
			For Each drRecord As DbContact In atRecords
				drRow = tblSource.NewRow
				drRecord.SetRowMerge(drRow)
				tblSource.Rows.Add(drRow)
			Next

			Using scBulk As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
				scBulk.DestinationTableName = "#Source"
				For Each dcColumn As DataColumn In tblSource.Columns
					scBulk.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
				Next
				scBulk.WriteToServer(tblSource)
			End Using
		End Using
	End Sub

	''' <summary>
	''' Creates the session table the merge reads from. It has the xContacts columns, with all
	''' strings as NVARCHAR(MAX), plus __RecordIndex__, which is left out of the DataTable so the
	''' server fills it. The leading # makes the table private to this connection's session.
	''' </summary>
	Protected Shared Sub CreateMergeSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
		Const strSql As String = "CREATE TABLE [#Source] " &
			"([ContactID] BIGINT, " &
			"[ContactCode] NVARCHAR(MAX), " &
			"[ContactPosition] NVARCHAR(MAX), " &
			"[ContactFirstName] NVARCHAR(MAX), " &
			"[ContactLastName] NVARCHAR(MAX), " &
			"[ContactInitials] NVARCHAR(MAX), " &
			"[ContactPhone1] NVARCHAR(MAX), " &
			"[ContactPhone2] NVARCHAR(MAX), " &
			"[ContactMobile] NVARCHAR(MAX), " &
			"[ContactFax] NVARCHAR(MAX), " &
			"[ContactEmail] NVARCHAR(MAX), " &
			"[ContactNote] NVARCHAR(MAX), " &
			"[ContactIsActive] BIT, " &
			"[SalutationID] BIGINT, " &
			"[CompanyID] BIGINT, " &
			"[DepartmentID] BIGINT, " &
			"[ContactPicture] VARBINARY(MAX), " &
			"[ContactIsEmployee] BIT, " &
			"[ContactGUID] UNIQUEIDENTIFIER, " &
			"[ContactIsJob] BIT, " &
			"[ContactRFID] NVARCHAR(MAX), " &
			"[__RecordIndex__] BIGINT IDENTITY(0, 1))"

		Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			scCommand.ExecuteNonQuery()
		End Using
	End Sub

	''' <summary>
	''' Key-only variant used by BulkDelete.
	''' </summary>
	Protected Shared Sub CreateDeleteSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
		Const strSql As String = "CREATE TABLE [#Source] ([ContactID] BIGINT)"

		Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			scCommand.ExecuteNonQuery()
		End Using
	End Sub

	''' <summary>
	''' Called from the Finally blocks of both bulk paths. DROP TABLE raises an error if #Source
	''' does not exist at that point.
	''' </summary>
	Protected Shared Sub DropSourceTempTable(scConnection As SqlConnection, stTransaction As SqlTransaction)
		Const strSql As String = "DROP TABLE [#Source]"

		Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			scCommand.ExecuteNonQuery()
		End Using
	End Sub

	''' <summary>
	''' Column names must match #Source, and their order must match the indexes used in SetRowMerge.
	''' ContactPicture is typed Byte(), and the columns accept DBNull.Value for the NULL mappings.
	''' </summary>
	Private Shared Function CreateBulkMergeTable() As DataTable
		Dim tblTable As New DataTable("xContacts")
		With tblTable.Columns
			.Add("ContactID", GetType(Long))
			.Add("ContactCode", GetType(String))
			.Add("ContactPosition", GetType(String))
			.Add("ContactFirstName", GetType(String))
			.Add("ContactLastName", GetType(String))
			.Add("ContactInitials", GetType(String))
			.Add("ContactPhone1", GetType(String))
			.Add("ContactPhone2", GetType(String))
			.Add("ContactMobile", GetType(String))
			.Add("ContactFax", GetType(String))
			.Add("ContactEmail", GetType(String))
			.Add("ContactNote", GetType(String))
			.Add("ContactIsActive", GetType(Boolean))
			.Add("SalutationID", GetType(Long))
			.Add("CompanyID", GetType(Long))
			.Add("DepartmentID", GetType(Long))
			.Add("ContactPicture", GetType(Byte()))
			.Add("ContactIsEmployee", GetType(Boolean))
			.Add("ContactGUID", GetType(Guid))
			.Add("ContactIsJob", GetType(Boolean))
			.Add("ContactRFID", GetType(String))
		End With
		Return tblTable
	End Function

	''' <summary>
	''' Key-only table filled by SetRowDelete.
	''' </summary>
	Private Shared Function CreateBulkDeleteTable() As DataTable
		Dim tblTable As New DataTable("xContacts")
		tblTable.Columns.Add("ContactID", GetType(Long))
		Return tblTable
	End Function


	''' <summary>
	''' Executes the command and builds an object from the first row only; further rows are ignored
	''' and no row gives Nothing. The reader is closed in Finally and disposed again by Using.
	''' </summary>
	Protected Shared Function LoadFromCommand(scCommand As SqlCommand) As DbContact
		Dim bInst As DbContact = Nothing

		Using drReader As SqlDataReader = scCommand.ExecuteReader()
			Try
				If drReader.Read Then
					bInst = New DbContact(drReader)
				End If
			Finally
				drReader.Close()
			End Try
		End Using

		Return bInst
	End Function

	''' <summary>
	''' Builds one object per row in reader order; no rows gives an empty list.
	''' </summary>
	Protected Shared Function LoadFromCommandList(scCommand As SqlCommand) As List(Of DbContact)
		Dim lstBase As New List(Of DbContact)

		Using drReader As SqlDataReader = scCommand.ExecuteReader
			Try
				While drReader.Read
					lstBase.Add(New DbContact(drReader))
				End While
			Finally
				drReader.Close()
			End Try
		End Using

		Return lstBase
	End Function

	''' <summary>
	''' Creates a typed parameter with its value in one call, used for the key filter of LoadByID.
	''' </summary>
	Protected Shared Function CreateParam(strName As String, sdtType As SqlDbType, objValue As Object) As SqlParameter
		Return New SqlParameter(strName, sdtType) With {.Value = objValue}
	End Function

	''' <summary>
	''' Returns a command the caller must dispose, which the load methods do with Using. astrWhere
	''' and astrSort are pasted into the SQL text as given, so only the values in aspParams are sent
	''' as parameters.
	''' </summary>
	Protected Shared Function CreateSelect(astrWhere As String(), aspParams As SqlParameter(), astrSort As String(), scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
		Dim strSelect As String = "SELECT [ContactID], [ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob], [ContactRFID]" & vbNewLine &
		"FROM [xContacts]"
		' Each condition is wrapped in parentheses and joined by AND, so an OR inside one
		' condition cannot change the others. Example: {"[CompanyID] = @C", "[ContactIsActive] =
		' 1"} adds WHERE ([CompanyID] = @C) AND ([ContactIsActive] = 1), spread over two lines.
		If astrWhere IsNot Nothing AndAlso astrWhere.Length > 0 Then strSelect &= vbNewLine & "WHERE (" & String.Join(")" & vbNewLine & "AND (", astrWhere) & ")"
		If astrSort IsNot Nothing AndAlso astrSort.Length > 0 Then strSelect &= vbNewLine & "ORDER BY " & String.Join(", ", astrSort)

		Dim scCommand As New SqlCommand(strSelect, scConnection, stTransaction)
		scCommand.CommandTimeout = SQLTIMEOUT
		If aspParams IsNot Nothing AndAlso aspParams.Length > 0 Then scCommand.Parameters.AddRange(aspParams)

		Return scCommand
	End Function

	''' <summary>
	''' Inserts every column except ContactID and captures the generated key with OUTPUT INTO a
	''' table variable, a form SQL Server accepts even when the target table has enabled triggers.
	''' The final SELECT hands that key to ExecuteScalar.
	''' </summary>
	Private Shared Function CreateInsert(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
		Const strInsert As String = "DECLARE @Output TABLE([ContactID] BIGINT);" & vbNewLine &
		"INSERT INTO [xContacts] ([ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob], [ContactRFID])" & vbNewLine &
		"OUTPUT INSERTED.[ContactID] INTO @Output" & vbNewLine &
		"VALUES (@ContactCode, @ContactPosition, @ContactFirstName, @ContactLastName, @ContactInitials, @ContactPhone1, @ContactPhone2, @ContactMobile, @ContactFax, @ContactEmail, @ContactNote, @ContactIsActive, @SalutationID, @CompanyID, @DepartmentID, @ContactPicture, @ContactIsEmployee, @ContactGUID, @ContactIsJob, @ContactRFID);" & vbNewLine &
		"SELECT * FROM @Output"

		Dim scCommand As New SqlCommand(strInsert, scConnection, stTransaction) With {
			.CommandTimeout = SQLTIMEOUT
		}
		' Parameters are added without values, in the order SetParamsInsert fills them by index.
		' NVarChar and VarBinary are given no size, so SqlClient sizes them from each value.
		With scCommand.Parameters
			.Add("@ContactCode", SqlDbType.NVarChar)
			.Add("@ContactPosition", SqlDbType.NVarChar)
			.Add("@ContactFirstName", SqlDbType.NVarChar)
			.Add("@ContactLastName", SqlDbType.NVarChar)
			.Add("@ContactInitials", SqlDbType.NVarChar)
			.Add("@ContactPhone1", SqlDbType.NVarChar)
			.Add("@ContactPhone2", SqlDbType.NVarChar)
			.Add("@ContactMobile", SqlDbType.NVarChar)
			.Add("@ContactFax", SqlDbType.NVarChar)
			.Add("@ContactEmail", SqlDbType.NVarChar)
			.Add("@ContactNote", SqlDbType.NVarChar)
			.Add("@ContactIsActive", SqlDbType.Bit)
			.Add("@SalutationID", SqlDbType.BigInt)
			.Add("@CompanyID", SqlDbType.BigInt)
			.Add("@DepartmentID", SqlDbType.BigInt)
			.Add("@ContactPicture", SqlDbType.VarBinary)
			.Add("@ContactIsEmployee", SqlDbType.Bit)
			.Add("@ContactGUID", SqlDbType.UniqueIdentifier)
			.Add("@ContactIsJob", SqlDbType.Bit)
			.Add("@ContactRFID", SqlDbType.NVarChar)
		End With
		Return scCommand
	End Function

	''' <summary>
	''' Overwrites every non-key column of the row that has this ContactID.
	''' </summary>
	Private Shared Function CreateUpdate(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
		Const strUpdate As String = "UPDATE [xContacts]" & vbNewLine &
		"SET [ContactCode] = @ContactCode, [ContactPosition] = @ContactPosition, [ContactFirstName] = @ContactFirstName, [ContactLastName] = @ContactLastName, [ContactInitials] = @ContactInitials, [ContactPhone1] = @ContactPhone1, [ContactPhone2] = @ContactPhone2, [ContactMobile] = @ContactMobile, [ContactFax] = @ContactFax, [ContactEmail] = @ContactEmail, [ContactNote] = @ContactNote, [ContactIsActive] = @ContactIsActive, [SalutationID] = @SalutationID, [CompanyID] = @CompanyID, [DepartmentID] = @DepartmentID, [ContactPicture] = @ContactPicture, [ContactIsEmployee] = @ContactIsEmployee, [ContactGUID] = @ContactGUID, [ContactIsJob] = @ContactIsJob, [ContactRFID] = @ContactRFID" & vbNewLine &
		"WHERE ([ContactID] = @ContactID)"

		Dim scCommand As New SqlCommand(strUpdate, scConnection, stTransaction) With {
			.CommandTimeout = SQLTIMEOUT
		}
		' @ContactID comes first to match index 0 in SetParamsUpdate, although the SQL uses it
		' last. SqlClient binds by name, so only the index order here and there has to agree.
		With scCommand.Parameters
			.Add("@ContactID", SqlDbType.BigInt)
			.Add("@ContactCode", SqlDbType.NVarChar)
			.Add("@ContactPosition", SqlDbType.NVarChar)
			.Add("@ContactFirstName", SqlDbType.NVarChar)
			.Add("@ContactLastName", SqlDbType.NVarChar)
			.Add("@ContactInitials", SqlDbType.NVarChar)
			.Add("@ContactPhone1", SqlDbType.NVarChar)
			.Add("@ContactPhone2", SqlDbType.NVarChar)
			.Add("@ContactMobile", SqlDbType.NVarChar)
			.Add("@ContactFax", SqlDbType.NVarChar)
			.Add("@ContactEmail", SqlDbType.NVarChar)
			.Add("@ContactNote", SqlDbType.NVarChar)
			.Add("@ContactIsActive", SqlDbType.Bit)
			.Add("@SalutationID", SqlDbType.BigInt)
			.Add("@CompanyID", SqlDbType.BigInt)
			.Add("@DepartmentID", SqlDbType.BigInt)
			.Add("@ContactPicture", SqlDbType.VarBinary)
			.Add("@ContactIsEmployee", SqlDbType.Bit)
			.Add("@ContactGUID", SqlDbType.UniqueIdentifier)
			.Add("@ContactIsJob", SqlDbType.Bit)
			.Add("@ContactRFID", SqlDbType.NVarChar)
		End With
		Return scCommand
	End Function

	''' <summary>
	''' Single-row delete by key; SetParamsDelete fills the one parameter.
	''' </summary>
	Private Shared Function CreateDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
		Const strDelete As String = "DELETE FROM [xContacts]" & vbNewLine &
		"WHERE [ContactID] = @ContactID"

		Dim scCommand As New SqlCommand(strDelete, scConnection, stTransaction) With {
			.CommandTimeout = SQLTIMEOUT
		}
		scCommand.Parameters.Add("@ContactID", SqlDbType.BigInt)
		Return scCommand
	End Function

	Private Shared Function CreateBulkMerge(blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, astrPartitionFields As String(), scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
		Dim strSql As String = "DECLARE @Output TABLE([ContactID] BIGINT, [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbNewLine &
		"MERGE INTO [xContacts] AS d" & vbNewLine &
		"USING [#Source] AS s" & vbNewLine &
		"ON (d.[ContactID] = s.[ContactID])" & vbNewLine

		' Optional extra match columns, each compared between target and source; both callers pass
		' Nothing.
		If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
			strSql &= "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = s.[" & strField & "]").ToArray) & ")" & vbNewLine
		End If

		' Source rows whose key matches no target row are inserted without ContactID, so the
		' server assigns it and OUTPUT INSERTED reports it.
		If blnInsert Then
			strSql &= "WHEN NOT MATCHED BY TARGET" & vbNewLine
			strSql &= "    THEN INSERT ([ContactCode], [ContactPosition], [ContactFirstName], [ContactLastName], [ContactInitials], [ContactPhone1], [ContactPhone2], [ContactMobile], [ContactFax], [ContactEmail], [ContactNote], [ContactIsActive], [SalutationID], [CompanyID], [DepartmentID], [ContactPicture], [ContactIsEmployee], [ContactGUID], [ContactIsJob], [ContactRFID])" & vbNewLine
			strSql &= "    VALUES (s.[ContactCode], s.[ContactPosition], s.[ContactFirstName], s.[ContactLastName], s.[ContactInitials], s.[ContactPhone1], s.[ContactPhone2], s.[ContactMobile], s.[ContactFax], s.[ContactEmail], s.[ContactNote], s.[ContactIsActive], s.[SalutationID], s.[CompanyID], s.[DepartmentID], s.[ContactPicture], s.[ContactIsEmployee], s.[ContactGUID], s.[ContactIsJob], s.[ContactRFID])" & vbNewLine
		End If

		' Target rows with no source row are deleted. With partition fields, the delete is limited
		' to target rows whose field equals a parameter of the same name, so only that slice of
		' the table is synchronised.
		If blnDelete Then
			If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
				strSql &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d.[" & strField & "] = @" & strField).ToArray) & ")" & vbNewLine
			Else
				strSql &= "WHEN NOT MATCHED BY SOURCE" & vbNewLine
			End If
			strSql &= "    THEN DELETE" & vbNewLine
		End If

		' Updates only rows where some column differs. Each column test is NULL-safe: values count
		' as equal when both are NULL, or both are non-NULL and equal, so NULL to 'A' is a change
		' while NULL to NULL is not. String columns use COLLATE DATABASE_DEFAULT, which avoids a
		' collation conflict between the tempdb-based #Source and the table. Unchanged rows
		' produce no output row and are not counted as updated.
		If blnUpdate Then
			strSql &= "WHEN MATCHED AND ((NOT ((d.[ContactCode] IS NOT NULL AND s.[ContactCode] IS NOT NULL AND d.[ContactCode] COLLATE DATABASE_DEFAULT = s.[ContactCode] COLLATE DATABASE_DEFAULT) OR (d.[ContactCode] IS NULL AND s.[ContactCode] IS NULL))) OR (NOT ((d.[ContactPosition] IS NOT NULL AND s.[ContactPosition] IS NOT NULL AND d.[ContactPosition] COLLATE DATABASE_DEFAULT = s.[ContactPosition] COLLATE DATABASE_DEFAULT) OR (d.[ContactPosition] IS NULL AND s.[ContactPosition] IS NULL))) OR (NOT ((d.[ContactFirstName] IS NOT NULL AND s.[ContactFirstName] IS NOT NULL AND d.[ContactFirstName] COLLATE DATABASE_DEFAULT = s.[ContactFirstName] COLLATE DATABASE_DEFAULT) OR (d.[ContactFirstName] IS NULL AND s.[ContactFirstName] IS NULL))) OR (NOT ((d.[ContactLastName] IS NOT NULL AND s.[ContactLastName] IS NOT NULL AND d.[ContactLastName] COLLATE DATABASE_DEFAULT = s.[ContactLastName] COLLATE DATABASE_DEFAULT) OR (d.[ContactLastName] IS NULL AND s.[ContactLastName] IS NULL))) OR (NOT ((d.[ContactInitials] IS NOT NULL AND s.[ContactInitials] IS NOT NULL AND d.[ContactInitials] COLLATE DATABASE_DEFAULT = s.[ContactInitials] COLLATE DATABASE_DEFAULT) OR (d.[ContactInitials] IS NULL AND s.[ContactInitials] IS NULL))) OR (NOT ((d.[ContactPhone1] IS NOT NULL AND s.[ContactPhone1] IS NOT NULL AND d.[ContactPhone1] COLLATE DATABASE_DEFAULT = s.[ContactPhone1] COLLATE DATABASE_DEFAULT) OR (d.[ContactPhone1] IS NULL AND s.[ContactPhone1] IS NULL))) OR (NOT ((d.[ContactPhone2] IS NOT NULL AND s.[ContactPhone2] IS NOT NULL AND d.[ContactPhone2] COLLATE DATABASE_DEFAULT = s.[ContactPhone2] COLLATE DATABASE_DEFAULT) OR (d.[ContactPhone2] IS NULL AND s.[ContactPhone2] IS NULL))) OR (NOT ((d.[ContactMobile] IS NOT NULL AND s.[ContactMobile] IS NOT NULL AND d.[ContactMobile] COLLATE DATABASE_DEFAULT = s.[ContactMobile] COLLATE DATABASE_DEFAULT) OR (d.[ContactMobile] IS NULL AND s.[ContactMobile] IS NULL))) OR (NOT ((d.[ContactFax] IS NOT NULL AND s.[ContactFax] IS NOT NULL AND d.[ContactFax] COLLATE DATABASE_DEFAULT = s.[ContactFax] COLLATE DATABASE_DEFAULT) OR (d.[ContactFax] IS NULL AND s.[ContactFax] IS NULL))) OR (NOT ((d.[ContactEmail] IS NOT NULL AND s.[ContactEmail] IS NOT NULL AND d.[ContactEmail] COLLATE DATABASE_DEFAULT = s.[ContactEmail] COLLATE DATABASE_DEFAULT) OR (d.[ContactEmail] IS NULL AND s.[ContactEmail] IS NULL))) OR (NOT ((d.[ContactNote] IS NOT NULL AND s.[ContactNote] IS NOT NULL AND d.[ContactNote] COLLATE DATABASE_DEFAULT = s.[ContactNote] COLLATE DATABASE_DEFAULT) OR (d.[ContactNote] IS NULL AND s.[ContactNote] IS NULL))) OR (NOT ((d.[ContactIsActive] IS NOT NULL AND s.[ContactIsActive] IS NOT NULL AND d.[ContactIsActive] = s.[ContactIsActive]) OR (d.[ContactIsActive] IS NULL AND s.[ContactIsActive] IS NULL))) OR (NOT ((d.[SalutationID] IS NOT NULL AND s.[SalutationID] IS NOT NULL AND d.[SalutationID] = s.[SalutationID]) OR (d.[SalutationID] IS NULL AND s.[SalutationID] IS NULL))) OR (NOT ((d.[CompanyID] IS NOT NULL AND s.[CompanyID] IS NOT NULL AND d.[CompanyID] = s.[CompanyID]) OR (d.[CompanyID] IS NULL AND s.[CompanyID] IS NULL))) OR (NOT ((d.[DepartmentID] IS NOT NULL AND s.[DepartmentID] IS NOT NULL AND d.[DepartmentID] = s.[DepartmentID]) OR (d.[DepartmentID] IS NULL AND s.[DepartmentID] IS NULL))) OR (NOT ((d.[ContactPicture] IS NOT NULL AND s.[ContactPicture] IS NOT NULL AND d.[ContactPicture] = s.[ContactPicture]) OR (d.[ContactPicture] IS NULL AND s.[ContactPicture] IS NULL))) OR (NOT ((d.[ContactIsEmployee] IS NOT NULL AND s.[ContactIsEmployee] IS NOT NULL AND d.[ContactIsEmployee] = s.[ContactIsEmployee]) OR (d.[ContactIsEmployee] IS NULL AND s.[ContactIsEmployee] IS NULL))) OR (NOT ((d.[ContactGUID] IS NOT NULL AND s.[ContactGUID] IS NOT NULL AND d.[ContactGUID] = s.[ContactGUID]) OR (d.[ContactGUID] IS NULL AND s.[ContactGUID] IS NULL))) OR (NOT ((d.[ContactIsJob] IS NOT NULL AND s.[ContactIsJob] IS NOT NULL AND d.[ContactIsJob] = s.[ContactIsJob]) OR (d.[ContactIsJob] IS NULL AND s.[ContactIsJob] IS NULL))) OR (NOT ((d.[ContactRFID] IS NOT NULL AND s.[ContactRFID] IS NOT NULL AND d.[ContactRFID] COLLATE DATABASE_DEFAULT = s.[ContactRFID] COLLATE DATABASE_DEFAULT) OR (d.[ContactRFID] IS NULL AND s.[ContactRFID] IS NULL))))" & vbNewLine
			strSql &= "    THEN UPDATE SET d.[ContactCode] = s.[ContactCode], d.[ContactPosition] = s.[ContactPosition], d.[ContactFirstName] = s.[ContactFirstName], d.[ContactLastName] = s.[ContactLastName], d.[ContactInitials] = s.[ContactInitials], d.[ContactPhone1] = s.[ContactPhone1], d.[ContactPhone2] = s.[ContactPhone2], d.[ContactMobile] = s.[ContactMobile], d.[ContactFax] = s.[ContactFax], d.[ContactEmail] = s.[ContactEmail], d.[ContactNote] = s.[ContactNote], d.[ContactIsActive] = s.[ContactIsActive], d.[SalutationID] = s.[SalutationID], d.[CompanyID] = s.[CompanyID], d.[DepartmentID] = s.[DepartmentID], d.[ContactPicture] = s.[ContactPicture], d.[ContactIsEmployee] = s.[ContactIsEmployee], d.[ContactGUID] = s.[ContactGUID], d.[ContactIsJob] = s.[ContactIsJob], d.[ContactRFID] = s.[ContactRFID]" & vbNewLine
		End If

		' $action and s.[__RecordIndex__] go into @Output alongside the key; for deleted rows,
		' INSERTED.[ContactID] and the source index are NULL.
		strSql &= "OUTPUT INSERTED.[ContactID], $action, s.[__RecordIndex__] INTO @Output;" & vbNewLine
		strSql &= "SELECT * FROM @Output"

		Dim scCommand As New SqlCommand(strSql, scConnection, stTransaction) With {
			.CommandTimeout = SQLTIMEOUT
		}
		Return scCommand
	End Function

	''' <summary>
	''' Deletes every xContacts row whose ContactID appears in #Source; keys with no row simply
	''' match nothing.
	''' </summary>
	Private Shared Function CreateBulkDelete(scConnection As SqlConnection, stTransaction As SqlTransaction) As SqlCommand
		Const strSql As String = "DELETE d" & vbNewLine &
		"FROM [xContacts] d" & vbNewLine &
		"INNER JOIN [#Source] s ON d.[ContactID] = s.[ContactID]"

		Dim scCommand As New SqlCommand(strSql, scConnection, stTransaction) With {
			.CommandTimeout = SQLTIMEOUT
		}
		Return scCommand
	End Function

	''' <summary>
	''' Column positions of the SELECT list in CreateSelect, read by the reader constructor, so
	''' adding or moving a column there means renumbering here. The private constructor keeps the
	''' class from being instantiated.
	''' </summary>
	Protected NotInheritable Class Ordinals
		Public Const ContactID As Integer = 0
		Public Const ContactCode As Integer = 1
		Public Const ContactPosition As Integer = 2
		Public Const ContactFirstName As Integer = 3
		Public Const ContactLastName As Integer = 4
		Public Const ContactInitials As Integer = 5
		Public Const ContactPhone1 As Integer = 6
		Public Const ContactPhone2 As Integer = 7
		Public Const ContactMobile As Integer = 8
		Public Const ContactFax As Integer = 9
		Public Const ContactEmail As Integer = 10
		Public Const ContactNote As Integer = 11
		Public Const ContactIsActive As Integer = 12
		Public Const SalutationID As Integer = 13
		Public Const CompanyID As Integer = 14
		Public Const DepartmentID As Integer = 15
		Public Const ContactPicture As Integer = 16
		Public Const ContactIsEmployee As Integer = 17
		Public Const ContactGUID As Integer = 18
		Public Const ContactIsJob As Integer = 19
		Public Const ContactRFID As Integer = 20

		Private Sub New()
		End Sub
	End Class

	''' <summary>
	''' Counts returned by the bulk save and sync methods.
	''' </summary>
	Public Structure Changes
		Public Total, Inserted, Updated, Deleted As Integer

		''' <summary>
		''' Total is the sum of the three counts; for example, 2 inserted, 3 updated and 1 deleted
		''' give Total 6.
		''' </summary>
		Public Sub New(intInserted As Integer, intUpdated As Integer, intDeleted As Integer)
			Total = intInserted + intUpdated + intDeleted
			Inserted = intInserted
			Updated = intUpdated
			Deleted = intDeleted
		End Sub
	End Structure

	''' <summary>
	''' Async form of LoadAll. The command is not disposed until the awaited load finishes, because
	''' Using wraps the Await.
	''' </summary>
	Public Shared Async Function LoadAllAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbContact))
		Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
			Return Await LoadFromCommandListAsync(scCommand)
		End Using
	End Function

	''' <summary>
	''' Async form of LoadByID, with the same Nothing result when no row matches.
	''' </summary>
	Public Shared Async Function LoadByIDAsync(lngContactID As Long, scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of DbContact)
		Using scCommand As SqlCommand = CreateSelect(New String() {"[ContactID] = @ContactID"}, New SqlParameter() {CreateParam("@ContactID", SqlDbType.BigInt, lngContactID)}, Nothing, scConnection, stTransaction)
			Return Await LoadFromCommandAsync(scCommand)
		End Using
	End Function

	''' <summary>
	''' Same flag logic as Save; the flags are cleared only after the awaited statement completes
	''' without error.
	''' </summary>
	Public Async Function SaveAsync(scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task
		If m_blnIsNew Then
			Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
				SetParamsInsert(scCommand)
				ContactID = Await scCommand.ExecuteScalarAsync()
				m_blnIsNew = False
				m_blnIsDirty = False
			End Using
		ElseIf m_blnIsDirty Then
			Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
				SetParamsUpdate(scCommand)
				Await scCommand.ExecuteNonQueryAsync()
				m_blnIsNew = False
				m_blnIsDirty = False
			End Using
		End If
	End Function

	''' <summary>
	''' Async form of the instance Delete; a new record sends nothing.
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
	''' Same filter as the shared Save: only new or dirty records are merged, and deletes stay off.
	''' </summary>
	Public Shared Async Function SaveAsync(lstRecords As List(Of DbContact), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
		Dim atlRecords As New LinkedList(Of DbContact)
		For Each tRecord As DbContact In lstRecords
			If tRecord.m_blnIsNew OrElse tRecord.m_blnIsDirty Then atlRecords.AddLast(tRecord)
		Next

		Return Await BulkMergeAsync(atlRecords.ToArray(), True, True, False, scConnection, stTransaction)
	End Function

	''' <summary>
	''' Async form of Sync: the table is made to equal the list, so rows absent from it are deleted,
	''' and an empty list deletes them all.
	''' </summary>
	Public Shared Async Function SyncAsync(lstRecords As List(Of DbContact), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
		Return Await BulkMergeAsync(lstRecords.ToArray(), True, True, True, scConnection, stTransaction)
	End Function

	''' <summary>
	''' Async bulk delete by ContactID, returning the server's affected-row count.
	''' </summary>
	Public Shared Async Function DeleteAsync(lstRecords As List(Of DbContact), scConnection As SqlConnection, Optional stTransaction As SqlTransaction = Nothing) As Task(Of Integer)
		Return Await BulkDeleteAsync(lstRecords.ToArray(), scConnection, stTransaction)
	End Function

	''' <summary>
	''' Same sequence and flag handling as BulkMerge, with the temp table creation and the merge
	''' awaited.
	''' </summary>
	Private Shared Async Function BulkMergeAsync(atRecords As DbContact(), blnInsert As Boolean, blnUpdate As Boolean, blnDelete As Boolean, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Changes)
		Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)

		Dim ctChanges As Changes
		Try
			UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
			Using scCommand As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
				ctChanges = Await ProcessMergeAsync(atRecords, scCommand, scConnection, stTransaction)
			End Using
		Finally
			DropSourceTempTable(scConnection, stTransaction)
		End Try

		For Each drRecord As DbContact In atRecords
			drRecord.m_blnIsNew = False
			drRecord.m_blnIsDirty = False
		Next

		Return ctChanges
	End Function

	''' <summary>
	''' Async twin of BulkDelete with the key-only #Source; the result is the awaited row count of
	''' the join delete.
	''' </summary>
	Private Shared Async Function BulkDeleteAsync(atRecords As DbContact(), scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Integer)
		Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)

		Dim intRecords As Integer
		Try
			Using tblSource = CreateBulkDeleteTable()
				Dim drRow As DataRow
				For Each drRecord As DbContact In atRecords
					drRow = tblSource.NewRow
					drRecord.SetRowDelete(drRow)
					tblSource.Rows.Add(drRow)
				Next

				Using scBulk As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
					scBulk.DestinationTableName = "#Source"
					For Each dcColumn As DataColumn In tblSource.Columns
						scBulk.ColumnMappings.Add(New SqlBulkCopyColumnMapping(dcColumn.ColumnName, dcColumn.ColumnName))
					Next
					scBulk.WriteToServer(tblSource)
				End Using
			End Using

			Using scCommand As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
				intRecords = Await scCommand.ExecuteNonQueryAsync()
			End Using
		Finally
			DropSourceTempTable(scConnection, stTransaction)
		End Try

		Return intRecords
	End Function

	''' <summary>
	''' Same output handling as ProcessMerge, reading rows with ReadAsync: the index in column 2
	''' routes new keys into atRecords, and rows with a NULL index are only counted.
	''' </summary>
	Private Shared Async Function ProcessMergeAsync(atRecords As DbContact(), scMerge As SqlCommand, scConnection As SqlConnection, stTransaction As SqlTransaction) As Task(Of Changes)
		Dim intInserted, intUpdated, intDeleted As Integer

		Using drMerge As SqlDataReader = Await scMerge.ExecuteReaderAsync()
			Try
				Dim strAction As String
				While Await drMerge.ReadAsync()
					If Not drMerge.IsDBNull(2) Then atRecords(drMerge(2)).ContactID = drMerge(0)

					strAction = CStr(drMerge(1)).ToLowerInvariant
					If strAction = "insert" Then
						intInserted += 1
					ElseIf strAction = "update" Then
						intUpdated += 1
					ElseIf strAction = "delete" Then
						intDeleted += 1
					End If
				End While
			Finally
				drMerge.Close()
			End Try
		End Using

		Return New Changes(intInserted, intUpdated, intDeleted)
	End Function

	''' <summary>
	''' Async twin of CreateMergeSourceTempTable; its column list must stay identical to that method
	''' and to CreateBulkMergeTable.
	''' </summary>
	Protected Shared Async Function CreateMergeSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
		Const strSql As String = "CREATE TABLE [#Source] " &
			"([ContactID] BIGINT, " &
			"[ContactCode] NVARCHAR(MAX), " &
			"[ContactPosition] NVARCHAR(MAX), " &
			"[ContactFirstName] NVARCHAR(MAX), " &
			"[ContactLastName] NVARCHAR(MAX), " &
			"[ContactInitials] NVARCHAR(MAX), " &
			"[ContactPhone1] NVARCHAR(MAX), " &
			"[ContactPhone2] NVARCHAR(MAX), " &
			"[ContactMobile] NVARCHAR(MAX), " &
			"[ContactFax] NVARCHAR(MAX), " &
			"[ContactEmail] NVARCHAR(MAX), " &
			"[ContactNote] NVARCHAR(MAX), " &
			"[ContactIsActive] BIT, " &
			"[SalutationID] BIGINT, " &
			"[CompanyID] BIGINT, " &
			"[DepartmentID] BIGINT, " &
			"[ContactPicture] VARBINARY(MAX), " &
			"[ContactIsEmployee] BIT, " &
			"[ContactGUID] UNIQUEIDENTIFIER, " &
			"[ContactIsJob] BIT, " &
			"[ContactRFID] NVARCHAR(MAX), " &
			"[__RecordIndex__] BIGINT IDENTITY(0, 1))"

		Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			Await scCommand.ExecuteNonQueryAsync()
		End Using
	End Function

	''' <summary>
	''' Async twin of CreateDeleteSourceTempTable.
	''' </summary>
	Protected Shared Async Function CreateDeleteSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
		Const strSql As String = "CREATE TABLE [#Source] ([ContactID] BIGINT)"

		Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			Await scCommand.ExecuteNonQueryAsync()
		End Using
	End Function

	''' <summary>
	''' Async DROP of #Source, with the same timeout as the other commands.
	''' </summary>
	Protected Shared Async Function DropSourceTempTableAsync(scConnection As SqlConnection, stTransaction As SqlTransaction) As Task
		Const strSql As String = "DROP TABLE [#Source]"

		Using scCommand As New SqlCommand(strSql, scConnection, stTransaction)
			scCommand.CommandTimeout = SQLTIMEOUT
			Await scCommand.ExecuteNonQueryAsync()
		End Using
	End Function

	''' <summary>
	''' Async form of LoadFromCommand: first row only, and Nothing when there are no rows.
	''' </summary>
	Protected Shared Async Function LoadFromCommandAsync(scCommand As SqlCommand) As Task(Of DbContact)
		Dim bInst As DbContact = Nothing

		Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
			Try
				If Await drReader.ReadAsync() Then
					bInst = New DbContact(drReader)
				End If
			Finally
				drReader.Close()
			End Try
		End Using

		Return bInst
	End Function

	''' <summary>
	''' Async form of LoadFromCommandList: one object per row, in reader order.
	''' </summary>
	Protected Shared Async Function LoadFromCommandListAsync(scCommand As SqlCommand) As Task(Of List(Of DbContact))
		Dim lstBase As New List(Of DbContact)

		Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync()
			Try
				While Await drReader.ReadAsync()
					lstBase.Add(New DbContact(drReader))
				End While
			Finally
				drReader.Close()
			End Try
		End Using

		Return lstBase
	End Function

End Class
