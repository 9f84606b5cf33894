' Maps rows of the SQL Server table eaAsset to change-notifying objects and writes them back, one
' at a time or in bulk. Reads build each object from a SqlDataReader by fixed column ordinals and
' leave it marked not new, while objects created with New start marked new. Single saves choose
' INSERT or UPDATE from the new and dirty flags and read the generated AssetID and row version
' back through an OUTPUT table. Bulk saves and deletes stage rows in a session temp table #Source
' with SqlBulkCopy, run one MERGE or joined DELETE against it, and then drop it. Each database
' operation also has an Async twin.
Imports System.ComponentModel
Imports System.Data.SqlClient

''' <summary>
''' Each instance carries two private flags, m_blnIsNew and m_blnIsDirty, declared near the end of
''' the class, and every save path depends on them. Property setters raise PropertyChanged only when
''' the value actually changes, judged with Object.Equals on the boxed values.
''' </summary>
Public Class DbAsset
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Raised through RaisePropertyChanged by the setters. It also fires when Save or a merge
    ''' writes AssetID and AssetRowVersion back, so listeners see the values the server assigned.
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
#Region "Class Constant Declarations"
    ''' <summary>
    ''' Applied as SqlCommand.CommandTimeout, which SqlCommand measures in seconds, so each command
    ''' that sets it waits up to 30000 seconds. The SqlBulkCopy uploads do not use this value and
    ''' keep their own default timeout.
    ''' </summary>
    Public Const SQLTIMEOUT As Integer = 30000
#End Region

#Region "Class Member Declarations"
    ''' <summary>
    ''' Backing fields for one eaAsset row. Nullable value types and reference fields hold Nothing
    ''' for SQL NULL and become DBNull.Value when written. The plain Long, Boolean, Date and Guid
    ''' fields expect non-NULL columns. m_lngAssetRowVersion holds the 8-byte rowversion as an
    ''' unsigned integer produced by GetRowVersion. UserDefined3 comes before UserDefined2 here and
    ''' in every column list, parameter list and ordinal below, and all of those orders must stay
    ''' aligned.
    ''' </summary>
    Dim m_lngAssetID, m_lngLocationID, m_lngDepartmentID As Long, m_strAssetSerialNo As String, m_lngConditionID As Long, m_strAssetAdditionalInfo As String, m_lngMaintenanceID As Long?, m_strAssetUserDefined1 As String, m_strAssetUserDefined3 As String, m_strAssetUserDefined2 As String, m_strAssetUserDefined4 As String, m_strAssetUserDefined5 As String, m_strAssetUserDefined6 As String, m_intAssetUserDefined7 As Integer?, m_intAssetUserDefined8 As Integer?, m_intAssetUserDefined9 As Integer?, m_intAssetUserDefined10 As Integer?, m_dAssetUserDefined11 As Date?, m_dAssetUserDefined12 As Date?, m_dAssetUserDefined13 As Date?, m_dAssetUserDefined14 As Date?, m_dAssetUserDefined15 As Date?, m_lngAssetTypeID As Long, m_strAssetNo As String, m_blnAssetIsDisposed As Boolean, m_abytAssetPicture() As Byte, m_blnAssetIsMaintained As Boolean, m_dAssetDueBackDate As Date, m_blnAssetIsCheckedOut As Boolean, m_dAssetNextMaintenance As Date, m_blnAssetIsConsumable As Boolean?, m_strAssetCategoryCode As String, m_decAssetItemCode As Decimal?, m_strAssetItemBarCode As String, m_gAssetGuid As Guid, m_lngAssetRowVersion As ULong
#End Region

#Region "Class Property Declarations"

    Public Property AssetID() As Long
        Get
            Return (m_lngAssetID)
        End Get
        Set(ByVal lngAssetID As Long)
            ' Unlike the other setters, this one does not set m_blnIsDirty. Changing only the ID
            ' of a loaded, unchanged record therefore makes neither Save nor the shared Save send
            ' anything. Save and ProcessMerge use this setter to publish the server-generated ID
            ' with a PropertyChanged event.
            If Not Object.Equals(m_lngAssetID, lngAssetID) _
                        Then
                m_lngAssetID = lngAssetID
                RaisePropertyChanged("AssetID")
            End If
        End Set
    End Property

    Public Property LocationID() As Long
        Get
            Return (m_lngLocationID)
        End Get
        Set(ByVal lngLocationID As Long)
            ' Object.Equals boxes both Longs and compares their values, so assigning the current
            ' value does nothing: no dirty flag and no event. The same guard, including its rule
            ' that Nothing equals Nothing, protects every setter below except AssetPicture.
            If Not Object.Equals(m_lngLocationID, lngLocationID) _
                        Then
                m_lngLocationID = lngLocationID
                m_blnIsDirty = True
                RaisePropertyChanged("LocationID")
            End If
        End Set
    End Property


    Public Property DepartmentID() As Long
        Get
            Return (m_lngDepartmentID)
        End Get
        Set(ByVal lngDepartmentID As Long)
            If Not Object.Equals(m_lngDepartmentID, lngDepartmentID) _
                        Then
                m_lngDepartmentID = lngDepartmentID
                m_blnIsDirty = True
                RaisePropertyChanged("DepartmentID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Strings compare by value through Object.Equals, so assigning an equal but distinct string
    ''' instance does not mark the record dirty or raise an event.
    ''' </summary>
    Public Property AssetSerialNo() As String
        Get
            Return (m_strAssetSerialNo)
        End Get
        Set(ByVal strAssetSerialNo As String)
            If Not Object.Equals(m_strAssetSerialNo, strAssetSerialNo) _
                        Then
                m_strAssetSerialNo = strAssetSerialNo
                m_blnIsDirty = True
                RaisePropertyChanged("AssetSerialNo")
            End If
        End Set
    End Property

    Public Property ConditionID() As Long
        Get
            Return (m_lngConditionID)
        End Get
        Set(ByVal lngConditionID As Long)
            If Not Object.Equals(m_lngConditionID, lngConditionID) _
                        Then
                m_lngConditionID = lngConditionID
                m_blnIsDirty = True
                RaisePropertyChanged("ConditionID")
            End If
        End Set
    End Property

    Public Property AssetAdditionalInfo() As String
        Get
            Return (m_strAssetAdditionalInfo)
        End Get
        Set(ByVal strAssetAdditionalInfo As String)
            If Not Object.Equals(m_strAssetAdditionalInfo, strAssetAdditionalInfo) _
                        Then
                m_strAssetAdditionalInfo = strAssetAdditionalInfo
                m_blnIsDirty = True
                RaisePropertyChanged("AssetAdditionalInfo")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A Long? boxes to either Nothing or a Long. Object.Equals treats two empty values as equal,
    ''' and it treats a change between Nothing and 0 as a real change that marks the record dirty.
    ''' </summary>
    Public Property MaintenanceID() As Long?
        Get
            Return (m_lngMaintenanceID)
        End Get
        Set(ByVal lngMaintenanceID As Long?)
            If Not Object.Equals(m_lngMaintenanceID, lngMaintenanceID) _
                        Then
                m_lngMaintenanceID = lngMaintenanceID
                m_blnIsDirty = True
                RaisePropertyChanged("MaintenanceID")
            End If
        End Set
    End Property

    ''' <summary>
    ''' SetParamsInsert, SetParamsUpdate and SetRowMerge write Nothing as SQL NULL, and the reader
    ''' constructor turns a NULL column back into Nothing, so Nothing round-trips through the
    ''' database unchanged.
    ''' </summary>
    Public Property AssetUserDefined1() As String
        Get
            Return (m_strAssetUserDefined1)
        End Get
        Set(ByVal strAssetUserDefined1 As String)
            If Not Object.Equals(m_strAssetUserDefined1, strAssetUserDefined1) _
                        Then
                m_strAssetUserDefined1 = strAssetUserDefined1
                m_blnIsDirty = True
                RaisePropertyChanged("AssetUserDefined1")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Declared between UserDefined1 and UserDefined2. The column, parameter and ordinal lists use
    ''' this same order, so an index cannot be worked out from the number in the name. For example,
    ''' this field is insert parameter 7 and ordinal 8.
    ''' </summary>
    Public Property AssetUserDefined3() As String
        Get
            Return (m_strAssetUserDefined3)
        End Get
        Set(ByVal strAssetUserDefined3 As String)
            If Not Object.Equals(m_strAssetUserDefined3, strAssetUserDefined3) _
                        Then
                m_strAssetUserDefined3 = strAssetUserDefined3
                m_blnIsDirty = True
                RaisePropertyChanged("AssetUserDefined3")
            End If
        End Set
    End Property

    Public Property AssetUserDefined2() As String
        Get
            Return (m_strAssetUserDefined2)
        End Get
        Set(ByVal strAssetUserDefined2 As String)
            If Not Object.Equals(m_strAssetUserDefined2, strAssetUserDefined2) _
                        Then
                m_strAssetUserDefined2 = strAssetUserDefined2
                m_blnIsDirty = True
                RaisePropertyChanged("AssetUserDefined2")
            End If
        End Set
    End Property

    Public Property AssetUserDefined4() As String
        Get
            Return (m_strAssetUserDefined4)
        End Get
        Set(ByVal strAssetUserDefined4 As String)
            If Not Object.Equals(m_strAssetUserDefined4, strAssetUserDefined4) _
                        Then
                m_strAssetUserDefined4 = strAssetUserDefined4
                m_blnIsDirty = True
                RaisePropertyChanged("AssetUserDefined4")
            End If
        End Set
    End Property

    Public Property AssetUserDefined5() As String
        Get
            Return (m_strAssetUserDefined5)
        End Get
        Set(ByVal strAssetUserDefined5 As String)
            If Not Object.Equals(m_strAssetUserDefined5, strAssetUserDefined5) _
                        Then
                m_strAssetUserDefined5 = strAssetUserDefined5
                m_blnIsDirty = True
                RaisePropertyChanged("AssetUserDefined5")
            End If
        End Set
    End Property

    Public Property AssetUserDefined6() As String
        Get
            Return (m_strAssetUserDefined6)
        End Get
        Set(ByVal strAssetUserDefined6 As String)
            If Not Object.Equals(m_strAssetUserDefined6, strAssetUserDefined6) _
                        Then
                m_strAssetUserDefined6 = strAssetUserDefined6
                m_blnIsDirty = True
                RaisePropertyChanged("AssetUserDefined6")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Integer? values go to INT columns. Assigning a value equal to the current one, including
    ''' Nothing to Nothing, raises no event and leaves the dirty flag alone.
    ''' </summary>
    Public Property AssetUserDefined7() As Integer?
        Get
            Return (m_intAssetUserDefined7)
        End Get
        Set(ByVal intAssetUserDefined7 As Integer?)
            If Not Object.Equals(m_intAssetUserDefined7, intAssetUserDefined7) _
                        Then
                m_intAssetUserDefined7 = intAssetUserDefined7
                m_blnIsDirty = True
                RaisePropertyChanged("AssetUserDefined7")
            End If
        End Set
    End Property

    Public Property AssetUserDefined8() As Integer?
        Get
            Return (m_intAssetUserDefined8)
        End Get
        Set(ByVal intAssetUserDefined8 As Integer?)
            If Not Object.Equals(m_intAssetUserDefined8, intAssetUserDefined8) _
                        Then
                m_intAssetUserDefined8 = intAssetUserDefined8
                m_blnIsDirty = True
                RaisePropertyChanged("AssetUserDefined8")
            End If
        End Set
    End Property

    Public Property AssetUserDefined9() As Integer?
        Get
            Return (m_intAssetUserDefined9)
        End Get
        Set(ByVal intAssetUserDefined9 As Integer?)
            If Not Object.Equals(m_intAssetUserDefined9, intAssetUserDefined9) _
                        Then
                m_intAssetUserDefined9 = intAssetUserDefined9
                m_blnIsDirty = True
                RaisePropertyChanged("AssetUserDefined9")
            End If
        End Set
    End Property

    Public Property AssetUserDefined10() As Integer?
        Get
            Return (m_intAssetUserDefined10)
        End Get
        Set(ByVal intAssetUserDefined10 As Integer?)
            If Not Object.Equals(m_intAssetUserDefined10, intAssetUserDefined10) _
                        Then
                m_intAssetUserDefined10 = intAssetUserDefined10
                m_blnIsDirty = True
                RaisePropertyChanged("AssetUserDefined10")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Date? values are stored in DATETIME columns, so a value other than Nothing must fall within
    ''' the SQL DATETIME range. DATETIME keeps roughly 3.33 ms accuracy, so finer fractions of a
    ''' second do not survive a round trip.
    ''' </summary>
    Public Property AssetUserDefined11() As Date?
        Get
            Return (m_dAssetUserDefined11)
        End Get
        Set(ByVal dAssetUserDefined11 As Date?)
            If Not Object.Equals(m_dAssetUserDefined11, dAssetUserDefined11) _
                        Then
                m_dAssetUserDefined11 = dAssetUserDefined11
                m_blnIsDirty = True
                RaisePropertyChanged("AssetUserDefined11")
            End If
        End Set
    End Property

    Public Property AssetUserDefined12() As Date?
        Get
            Return (m_dAssetUserDefined12)
        End Get
        Set(ByVal dAssetUserDefined12 As Date?)
            If Not Object.Equals(m_dAssetUserDefined12, dAssetUserDefined12) _
                        Then
                m_dAssetUserDefined12 = dAssetUserDefined12
                m_blnIsDirty = True
                RaisePropertyChanged("AssetUserDefined12")
            End If
        End Set
    End Property

    Public Property AssetUserDefined13() As Date?
        Get
            Return (m_dAssetUserDefined13)
        End Get
        Set(ByVal dAssetUserDefined13 As Date?)
            If Not Object.Equals(m_dAssetUserDefined13, dAssetUserDefined13) _
                        Then
                m_dAssetUserDefined13 = dAssetUserDefined13
                m_blnIsDirty = True
                RaisePropertyChanged("AssetUserDefined13")
            End If
        End Set
    End Property

    Public Property AssetUserDefined14() As Date?
        Get
            Return (m_dAssetUserDefined14)
        End Get
        Set(ByVal dAssetUserDefined14 As Date?)
            If Not Object.Equals(m_dAssetUserDefined14, dAssetUserDefined14) _
                        Then
                m_dAssetUserDefined14 = dAssetUserDefined14
                m_blnIsDirty = True
                RaisePropertyChanged("AssetUserDefined14")
            End If
        End Set
    End Property

    Public Property AssetUserDefined15() As Date?
        Get
            Return (m_dAssetUserDefined15)
        End Get
        Set(ByVal dAssetUserDefined15 As Date?)
            If Not Object.Equals(m_dAssetUserDefined15, dAssetUserDefined15) _
                        Then
                m_dAssetUserDefined15 = dAssetUserDefined15
                m_blnIsDirty = True
                RaisePropertyChanged("AssetUserDefined15")
            End If
        End Set
    End Property

    Public Property AssetTypeID() As Long
        Get
            Return (m_lngAssetTypeID)
        End Get
        Set(ByVal lngAssetTypeID As Long)
            If Not Object.Equals(m_lngAssetTypeID, lngAssetTypeID) _
                        Then
                m_lngAssetTypeID = lngAssetTypeID
                m_blnIsDirty = True
                RaisePropertyChanged("AssetTypeID")
            End If
        End Set
    End Property

    Public Property AssetNo() As String
        Get
            Return (m_strAssetNo)
        End Get
        Set(ByVal strAssetNo As String)
            If Not Object.Equals(m_strAssetNo, strAssetNo) _
                        Then
                m_strAssetNo = strAssetNo
                m_blnIsDirty = True
                RaisePropertyChanged("AssetNo")
            End If
        End Set
    End Property

    Public Property AssetIsDisposed() As Boolean
        Get
            Return (m_blnAssetIsDisposed)
        End Get
        Set(ByVal blnAssetIsDisposed As Boolean)
            If Not Object.Equals(m_blnAssetIsDisposed, blnAssetIsDisposed) _
                        Then
                m_blnAssetIsDisposed = blnAssetIsDisposed
                m_blnIsDirty = True
                RaisePropertyChanged("AssetIsDisposed")
            End If
        End Set
    End Property

    ''' <summary>
    ''' This setter has no equality guard, so every assignment, even of the same array, marks the
    ''' record dirty and raises PropertyChanged. The array is stored by reference. Changing its
    ''' bytes in place after assignment changes what the next save sends, but does not mark the
    ''' record dirty.
    ''' </summary>
    Public Property AssetPicture() As Byte()
        Get
            Return (m_abytAssetPicture)
        End Get
        Set(ByVal abytAssetPicture() As Byte)
            m_abytAssetPicture = abytAssetPicture
            m_blnIsDirty = True
            RaisePropertyChanged("AssetPicture")
        End Set
    End Property

    Public Property AssetIsMaintained() As Boolean
        Get
            Return (m_blnAssetIsMaintained)
        End Get
        Set(ByVal blnAssetIsMaintained As Boolean)
            If Not Object.Equals(m_blnAssetIsMaintained, blnAssetIsMaintained) _
                        Then
                m_blnAssetIsMaintained = blnAssetIsMaintained
                m_blnIsDirty = True
                RaisePropertyChanged("AssetIsMaintained")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A non-nullable Date bound to DATETIME. A record created with New and never given this value
    ''' keeps the .NET default Date, which lies outside the DATETIME range, so inserting or staging
    ''' it fails. The same holds for AssetNextMaintenance.
    ''' </summary>
    Public Property AssetDueBackDate() As Date
        Get
            Return (m_dAssetDueBackDate)
        End Get
        Set(ByVal dAssetDueBackDate As Date)
            If Not Object.Equals(m_dAssetDueBackDate, dAssetDueBackDate) _
                        Then
                m_dAssetDueBackDate = dAssetDueBackDate
                m_blnIsDirty = True
                RaisePropertyChanged("AssetDueBackDate")
            End If
        End Set
    End Property

    Public Property AssetIsCheckedOut() As Boolean
        Get
            Return (m_blnAssetIsCheckedOut)
        End Get
        Set(ByVal blnAssetIsCheckedOut As Boolean)
            If Not Object.Equals(m_blnAssetIsCheckedOut, blnAssetIsCheckedOut) _
                        Then
                m_blnAssetIsCheckedOut = blnAssetIsCheckedOut
                m_blnIsDirty = True
                RaisePropertyChanged("AssetIsCheckedOut")
            End If
        End Set
    End Property

    Public Property AssetNextMaintenance() As Date
        Get
            Return (m_dAssetNextMaintenance)
        End Get
        Set(ByVal dAssetNextMaintenance As Date)
            If Not Object.Equals(m_dAssetNextMaintenance, dAssetNextMaintenance) _
                        Then
                m_dAssetNextMaintenance = dAssetNextMaintenance
                m_blnIsDirty = True
                RaisePropertyChanged("AssetNextMaintenance")
            End If
        End Set
    End Property

    ''' <summary>
    ''' A three-state flag. Nothing is stored as SQL NULL, and True and False go to the BIT column.
    ''' </summary>
    Public Property AssetIsConsumable() As Boolean?
        Get
            Return (m_blnAssetIsConsumable)
        End Get
        Set(ByVal blnAssetIsConsumable As Boolean?)
            If Not Object.Equals(m_blnAssetIsConsumable, blnAssetIsConsumable) _
                        Then
                m_blnAssetIsConsumable = blnAssetIsConsumable
                m_blnIsDirty = True
                RaisePropertyChanged("AssetIsConsumable")
            End If
        End Set
    End Property

    Public Property AssetCategoryCode() As String
        Get
            Return (m_strAssetCategoryCode)
        End Get
        Set(ByVal strAssetCategoryCode As String)
            If Not Object.Equals(m_strAssetCategoryCode, strAssetCategoryCode) _
                        Then
                m_strAssetCategoryCode = strAssetCategoryCode
                m_blnIsDirty = True
                RaisePropertyChanged("AssetCategoryCode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Bulk saves stage this value in a DECIMAL(29,9) column. It must therefore fit within 20
    ''' integer digits, and digits beyond 9 fractional places cannot be kept.
    ''' </summary>
    Public Property AssetItemCode() As Decimal?
        Get
            Return (m_decAssetItemCode)
        End Get
        Set(ByVal decAssetItemCode As Decimal?)
            If Not Object.Equals(m_decAssetItemCode, decAssetItemCode) _
                        Then
                m_decAssetItemCode = decAssetItemCode
                m_blnIsDirty = True
                RaisePropertyChanged("AssetItemCode")
            End If
        End Set
    End Property

    Public Property AssetItemBarCode() As String
        Get
            Return (m_strAssetItemBarCode)
        End Get
        Set(ByVal strAssetItemBarCode As String)
            If Not Object.Equals(m_strAssetItemBarCode, strAssetItemBarCode) _
                        Then
                m_strAssetItemBarCode = strAssetItemBarCode
                m_blnIsDirty = True
                RaisePropertyChanged("AssetItemBarCode")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Used as an alternate key by LoadByGuid and GetDeviceToServerTranslationByGuid. The save
    ''' paths write it like any other column and never generate one, so a new record carries
    ''' whatever the caller set.
    ''' </summary>
    Public Property AssetGuid() As Guid
        Get
            Return (m_gAssetGuid)
        End Get
        Set(ByVal gAssetGuid As Guid)
            If Not Object.Equals(m_gAssetGuid, gAssetGuid) _
                        Then
                m_gAssetGuid = gAssetGuid
                m_blnIsDirty = True
                RaisePropertyChanged("AssetGuid")
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only this class sets it, after reading the row version the server returned. Its setter marks
    ''' the record dirty, so every save path clears m_blnIsDirty after assigning it. Reversing that
    ''' order would leave freshly saved records looking unsaved.
    ''' </summary>
    Public Property AssetRowVersion() As ULong
        Get
            Return (m_lngAssetRowVersion)
        End Get
        Private Set(ByVal lngRowVersion As ULong)
            If Not Object.Equals(m_lngAssetRowVersion, lngRowVersion) _
                        Then
                m_lngAssetRowVersion = lngRowVersion
                m_blnIsDirty = True
                RaisePropertyChanged("AssetRowVersion")
            End If
        End Set
    End Property

#End Region

#Region "Class Contstuctor Definitions"
    ''' <summary>
    ''' A record built here is new. Save will INSERT it, and the shared Save includes it whatever
    ''' its dirty state. All fields start at their type defaults.
    ''' </summary>
    Public Sub New()
        MyBase.New
        m_blnIsNew = True
    End Sub

    ''' <summary>
    ''' Requires a reader positioned on a row whose columns follow the SELECT list in CreateSelect,
    ''' because each column is fetched by its Ordinals index. m_blnIsNew and m_blnIsDirty stay
    ''' False, so a loaded record is saved only after a setter changes something. Fields are
    ''' assigned directly, so no PropertyChanged events are raised while loading.
    ''' </summary>
    Protected Sub New(ByVal drReader As SqlDataReader)
        MyBase.new
        ' The Long, Boolean, Date and Guid columns are cast without a DBNull check. A NULL in any
        ' of them makes the cast throw, and no object is built.
        m_lngAssetID = CType(drReader(Ordinals.AssetID), Long)
        m_lngLocationID = CType(drReader(Ordinals.LocationID), Long)
        m_lngDepartmentID = CType(drReader(Ordinals.DepartmentID), Long)
        m_strAssetSerialNo = CType(drReader(Ordinals.AssetSerialNo), String)
        m_lngConditionID = CType(drReader(Ordinals.ConditionID), Long)
        m_strAssetAdditionalInfo = CType(drReader(Ordinals.AssetAdditionalInfo), String)
        ' When the column is DBNull, the If operator picks a typed Nothing; otherwise it picks the
        ' unboxed value. CType(Nothing, Long?) keeps the result typed as Long?, so an empty column
        ' stays Nothing instead of being turned into 0.
        m_lngMaintenanceID = If(drReader.IsDBNull(Ordinals.MaintenanceID), CType(Nothing, Long?), CType(drReader(Ordinals.MaintenanceID), Long))
        ' Reference-type columns use If to swap DBNull for Nothing before the cast, so a NULL text
        ' column becomes Nothing instead of an error.
        m_strAssetUserDefined1 = CType(If(drReader.IsDBNull(Ordinals.AssetUserDefined1), Nothing, drReader(Ordinals.AssetUserDefined1)), String)
        m_strAssetUserDefined3 = CType(If(drReader.IsDBNull(Ordinals.AssetUserDefined3), Nothing, drReader(Ordinals.AssetUserDefined3)), String)
        m_strAssetUserDefined2 = CType(If(drReader.IsDBNull(Ordinals.AssetUserDefined2), Nothing, drReader(Ordinals.AssetUserDefined2)), String)
        m_strAssetUserDefined4 = CType(If(drReader.IsDBNull(Ordinals.AssetUserDefined4), Nothing, drReader(Ordinals.AssetUserDefined4)), String)
        m_strAssetUserDefined5 = CType(If(drReader.IsDBNull(Ordinals.AssetUserDefined5), Nothing, drReader(Ordinals.AssetUserDefined5)), String)
        m_strAssetUserDefined6 = CType(If(drReader.IsDBNull(Ordinals.AssetUserDefined6), Nothing, drReader(Ordinals.AssetUserDefined6)), String)
        m_intAssetUserDefined7 = If(drReader.IsDBNull(Ordinals.AssetUserDefined7), CType(Nothing, Integer?), CType(drReader(Ordinals.AssetUserDefined7), Integer))
        m_intAssetUserDefined8 = If(drReader.IsDBNull(Ordinals.AssetUserDefined8), CType(Nothing, Integer?), CType(drReader(Ordinals.AssetUserDefined8), Integer))
        m_intAssetUserDefined9 = If(drReader.IsDBNull(Ordinals.AssetUserDefined9), CType(Nothing, Integer?), CType(drReader(Ordinals.AssetUserDefined9), Integer))
        m_intAssetUserDefined10 = If(drReader.IsDBNull(Ordinals.AssetUserDefined10), CType(Nothing, Integer?), CType(drReader(Ordinals.AssetUserDefined10), Integer))
        m_dAssetUserDefined11 = If(drReader.IsDBNull(Ordinals.AssetUserDefined11), CType(Nothing, Date?), CType(drReader(Ordinals.AssetUserDefined11), Date))
        m_dAssetUserDefined12 = If(drReader.IsDBNull(Ordinals.AssetUserDefined12), CType(Nothing, Date?), CType(drReader(Ordinals.AssetUserDefined12), Date))
        m_dAssetUserDefined13 = If(drReader.IsDBNull(Ordinals.AssetUserDefined13), CType(Nothing, Date?), CType(drReader(Ordinals.AssetUserDefined13), Date))
        m_dAssetUserDefined14 = If(drReader.IsDBNull(Ordinals.AssetUserDefined14), CType(Nothing, Date?), CType(drReader(Ordinals.AssetUserDefined14), Date))
        m_dAssetUserDefined15 = If(drReader.IsDBNull(Ordinals.AssetUserDefined15), CType(Nothing, Date?), CType(drReader(Ordinals.AssetUserDefined15), Date))
        m_lngAssetTypeID = CType(drReader(Ordinals.AssetTypeID), Long)
        m_strAssetNo = CType(drReader(Ordinals.AssetNo), String)
        m_blnAssetIsDisposed = CType(drReader(Ordinals.AssetIsDisposed), Boolean)
        ' A NULL picture becomes Nothing. Otherwise the byte array returned by the reader is kept
        ' as it is.
        m_abytAssetPicture = CType(If(drReader.IsDBNull(Ordinals.AssetPicture), Nothing, drReader(Ordinals.AssetPicture)), Byte())
        m_blnAssetIsMaintained = CType(drReader(Ordinals.AssetIsMaintained), Boolean)
        m_dAssetDueBackDate = CType(drReader(Ordinals.AssetDueBackDate), Date)
        m_blnAssetIsCheckedOut = CType(drReader(Ordinals.AssetIsCheckedOut), Boolean)
        m_dAssetNextMaintenance = CType(drReader(Ordinals.AssetNextMaintenance), Date)
        m_blnAssetIsConsumable = If(drReader.IsDBNull(Ordinals.AssetIsConsumable), CType(Nothing, System.Nullable(Of Boolean)), CType(drReader(Ordinals.AssetIsConsumable), Boolean))
        m_strAssetCategoryCode = CType(If(drReader.IsDBNull(Ordinals.AssetCategoryCode), Nothing, drReader(Ordinals.AssetCategoryCode)), String)
        m_decAssetItemCode = If(drReader.IsDBNull(Ordinals.AssetItemCode), CType(Nothing, System.Nullable(Of Decimal)), CType(drReader(Ordinals.AssetItemCode), Decimal))
        m_strAssetItemBarCode = CType(If(drReader.IsDBNull(Ordinals.AssetItemBarCode), Nothing, drReader(Ordinals.AssetItemBarCode)), String)
        m_gAssetGuid = CType(drReader(Ordinals.AssetGuid), Guid)
        ' The rowversion arrives as an 8-byte array and becomes a ULong through GetRowVersion. In
        ' this If, Nothing takes the ULong type, so a NULL row version reads as 0. The array is
        ' passed as Object and converted to Byte() at the call, an implicit conversion VB allows
        ' only with Option Strict Off.
        m_lngAssetRowVersion = If(drReader.IsDBNull(Ordinals.AssetRowVersion), Nothing, GetRowVersion(drReader(Ordinals.AssetRowVersion)))
    End Sub
#End Region

#Region "Helper Methods"

    ''' <summary>
    ''' Every setter funnels through this helper. The event passes Me as the sender and the given
    ''' string as the property name, so the strings passed in must match the property names for data
    ''' binding to react.
    ''' </summary>
    Protected Sub RaisePropertyChanged(strPropertyName As String)
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(strPropertyName))
    End Sub
    Protected Sub SetParamsInsert(ByVal scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngLocationID
        scCommand.Parameters(1).Value = m_lngDepartmentID
        ' AssetSerialNo, AssetAdditionalInfo and AssetNo are assigned without the DBNull mapping
        ' the optional fields get. They should therefore hold text before an insert or update,
        ' because a parameter whose Value is Nothing is not sent.
        scCommand.Parameters(2).Value = m_strAssetSerialNo
        scCommand.Parameters(3).Value = m_lngConditionID
        scCommand.Parameters(4).Value = m_strAssetAdditionalInfo
        ' For example, when m_lngMaintenanceID is Nothing the parameter gets DBNull.Value and the
        ' column is stored as NULL. When it is 42, the parameter gets a boxed 42.
        scCommand.Parameters(5).Value = If(m_lngMaintenanceID Is Nothing, DBNull.Value, CType(m_lngMaintenanceID, Object))
        scCommand.Parameters(6).Value = If(m_strAssetUserDefined1 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined1, Object))
        scCommand.Parameters(7).Value = If(m_strAssetUserDefined3 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined3, Object))
        scCommand.Parameters(8).Value = If(m_strAssetUserDefined2 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined2, Object))
        scCommand.Parameters(9).Value = If(m_strAssetUserDefined4 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined4, Object))
        scCommand.Parameters(10).Value = If(m_strAssetUserDefined5 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined5, Object))
        scCommand.Parameters(11).Value = If(m_strAssetUserDefined6 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined6, Object))
        scCommand.Parameters(12).Value = If(m_intAssetUserDefined7 Is Nothing, DBNull.Value, CType(m_intAssetUserDefined7, Object))
        scCommand.Parameters(13).Value = If(m_intAssetUserDefined8 Is Nothing, DBNull.Value, CType(m_intAssetUserDefined8, Object))
        scCommand.Parameters(14).Value = If(m_intAssetUserDefined9 Is Nothing, DBNull.Value, CType(m_intAssetUserDefined9, Object))
        scCommand.Parameters(15).Value = If(m_intAssetUserDefined10 Is Nothing, DBNull.Value, CType(m_intAssetUserDefined10, Object))
        scCommand.Parameters(16).Value = If(m_dAssetUserDefined11 Is Nothing, DBNull.Value, CType(m_dAssetUserDefined11, Object))
        scCommand.Parameters(17).Value = If(m_dAssetUserDefined12 Is Nothing, DBNull.Value, CType(m_dAssetUserDefined12, Object))
        scCommand.Parameters(18).Value = If(m_dAssetUserDefined13 Is Nothing, DBNull.Value, CType(m_dAssetUserDefined13, Object))
        scCommand.Parameters(19).Value = If(m_dAssetUserDefined14 Is Nothing, DBNull.Value, CType(m_dAssetUserDefined14, Object))
        scCommand.Parameters(20).Value = If(m_dAssetUserDefined15 Is Nothing, DBNull.Value, CType(m_dAssetUserDefined15, Object))
        scCommand.Parameters(21).Value = m_lngAssetTypeID
        scCommand.Parameters(22).Value = m_strAssetNo
        scCommand.Parameters(23).Value = m_blnAssetIsDisposed
        scCommand.Parameters(24).Value = If(m_abytAssetPicture Is Nothing, DBNull.Value, CType(m_abytAssetPicture, Object))
        scCommand.Parameters(25).Value = m_blnAssetIsMaintained
        scCommand.Parameters(26).Value = m_dAssetDueBackDate
        scCommand.Parameters(27).Value = m_blnAssetIsCheckedOut
        scCommand.Parameters(28).Value = m_dAssetNextMaintenance
        scCommand.Parameters(29).Value = If(m_blnAssetIsConsumable Is Nothing, DBNull.Value, CType(m_blnAssetIsConsumable, Object))
        scCommand.Parameters(30).Value = If(m_strAssetCategoryCode Is Nothing, DBNull.Value, CType(m_strAssetCategoryCode, Object))
        scCommand.Parameters(31).Value = If(m_decAssetItemCode Is Nothing, DBNull.Value, CType(m_decAssetItemCode, Object))
        scCommand.Parameters(32).Value = If(m_strAssetItemBarCode Is Nothing, DBNull.Value, CType(m_strAssetItemBarCode, Object))
        scCommand.Parameters(33).Value = m_gAssetGuid
    End Sub

    Protected Sub SetParamsUpdate(ByVal scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngAssetID
        scCommand.Parameters(1).Value = m_lngLocationID
        scCommand.Parameters(2).Value = m_lngDepartmentID
        scCommand.Parameters(3).Value = m_strAssetSerialNo
        scCommand.Parameters(4).Value = m_lngConditionID
        scCommand.Parameters(5).Value = m_strAssetAdditionalInfo
        scCommand.Parameters(6).Value = If(m_lngMaintenanceID Is Nothing, DBNull.Value, CType(m_lngMaintenanceID, Object))
        scCommand.Parameters(7).Value = If(m_strAssetUserDefined1 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined1, Object))
        scCommand.Parameters(8).Value = If(m_strAssetUserDefined3 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined3, Object))
        scCommand.Parameters(9).Value = If(m_strAssetUserDefined2 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined2, Object))
        scCommand.Parameters(10).Value = If(m_strAssetUserDefined4 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined4, Object))
        scCommand.Parameters(11).Value = If(m_strAssetUserDefined5 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined5, Object))
        scCommand.Parameters(12).Value = If(m_strAssetUserDefined6 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined6, Object))
        scCommand.Parameters(13).Value = If(m_intAssetUserDefined7 Is Nothing, DBNull.Value, CType(m_intAssetUserDefined7, Object))
        scCommand.Parameters(14).Value = If(m_intAssetUserDefined8 Is Nothing, DBNull.Value, CType(m_intAssetUserDefined8, Object))
        scCommand.Parameters(15).Value = If(m_intAssetUserDefined9 Is Nothing, DBNull.Value, CType(m_intAssetUserDefined9, Object))
        scCommand.Parameters(16).Value = If(m_intAssetUserDefined10 Is Nothing, DBNull.Value, CType(m_intAssetUserDefined10, Object))
        scCommand.Parameters(17).Value = If(m_dAssetUserDefined11 Is Nothing, DBNull.Value, CType(m_dAssetUserDefined11, Object))
        scCommand.Parameters(18).Value = If(m_dAssetUserDefined12 Is Nothing, DBNull.Value, CType(m_dAssetUserDefined12, Object))
        scCommand.Parameters(19).Value = If(m_dAssetUserDefined13 Is Nothing, DBNull.Value, CType(m_dAssetUserDefined13, Object))
        scCommand.Parameters(20).Value = If(m_dAssetUserDefined14 Is Nothing, DBNull.Value, CType(m_dAssetUserDefined14, Object))
        scCommand.Parameters(21).Value = If(m_dAssetUserDefined15 Is Nothing, DBNull.Value, CType(m_dAssetUserDefined15, Object))
        scCommand.Parameters(22).Value = m_lngAssetTypeID
        scCommand.Parameters(23).Value = m_strAssetNo
        scCommand.Parameters(24).Value = m_blnAssetIsDisposed
        scCommand.Parameters(25).Value = If(m_abytAssetPicture Is Nothing, DBNull.Value, CType(m_abytAssetPicture, Object))
        scCommand.Parameters(26).Value = m_blnAssetIsMaintained
        scCommand.Parameters(27).Value = m_dAssetDueBackDate
        scCommand.Parameters(28).Value = m_blnAssetIsCheckedOut
        scCommand.Parameters(29).Value = m_dAssetNextMaintenance
        scCommand.Parameters(30).Value = If(m_blnAssetIsConsumable Is Nothing, DBNull.Value, CType(m_blnAssetIsConsumable, Object))
        scCommand.Parameters(31).Value = If(m_strAssetCategoryCode Is Nothing, DBNull.Value, CType(m_strAssetCategoryCode, Object))
        scCommand.Parameters(32).Value = If(m_decAssetItemCode Is Nothing, DBNull.Value, CType(m_decAssetItemCode, Object))
        scCommand.Parameters(33).Value = If(m_strAssetItemBarCode Is Nothing, DBNull.Value, CType(m_strAssetItemBarCode, Object))
        scCommand.Parameters(34).Value = m_gAssetGuid
    End Sub

    Protected Sub SetParamsDelete(ByVal scCommand As SqlCommand)
        scCommand.Parameters(0).Value = m_lngAssetID
    End Sub

    ''' <summary>
    ''' Writes this record into a row of the table from CreateBulkMergeTable, addressing columns by
    ''' the Ordinals constants. This works because that table declares its 35 columns in the same
    ''' order as ordinals 0 to 34. AssetRowVersion, ordinal 35, has no column there and is not
    ''' written. Nothing maps to DBNull.Value, which the DataTable columns accept.
    ''' </summary>
    Protected Sub SetRowMerge(drRow As DataRow)
        ' AssetID is staged so the MERGE can match existing rows. It is never copied into the
        ' target, which keeps its own key.
        drRow(Ordinals.AssetID) = m_lngAssetID
        drRow(Ordinals.LocationID) = m_lngLocationID
        drRow(Ordinals.DepartmentID) = m_lngDepartmentID
        drRow(Ordinals.AssetSerialNo) = m_strAssetSerialNo
        drRow(Ordinals.ConditionID) = m_lngConditionID
        drRow(Ordinals.AssetAdditionalInfo) = m_strAssetAdditionalInfo
        drRow(Ordinals.MaintenanceID) = If(m_lngMaintenanceID Is Nothing, DBNull.Value, CType(m_lngMaintenanceID, Object))
        drRow(Ordinals.AssetUserDefined1) = If(m_strAssetUserDefined1 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined1, Object))
        drRow(Ordinals.AssetUserDefined3) = If(m_strAssetUserDefined3 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined3, Object))
        drRow(Ordinals.AssetUserDefined2) = If(m_strAssetUserDefined2 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined2, Object))
        drRow(Ordinals.AssetUserDefined4) = If(m_strAssetUserDefined4 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined4, Object))
        drRow(Ordinals.AssetUserDefined5) = If(m_strAssetUserDefined5 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined5, Object))
        drRow(Ordinals.AssetUserDefined6) = If(m_strAssetUserDefined6 Is Nothing, DBNull.Value, CType(m_strAssetUserDefined6, Object))
        drRow(Ordinals.AssetUserDefined7) = If(m_intAssetUserDefined7 Is Nothing, DBNull.Value, CType(m_intAssetUserDefined7, Object))
        drRow(Ordinals.AssetUserDefined8) = If(m_intAssetUserDefined8 Is Nothing, DBNull.Value, CType(m_intAssetUserDefined8, Object))
        drRow(Ordinals.AssetUserDefined9) = If(m_intAssetUserDefined9 Is Nothing, DBNull.Value, CType(m_intAssetUserDefined9, Object))
        drRow(Ordinals.AssetUserDefined10) = If(m_intAssetUserDefined10 Is Nothing, DBNull.Value, CType(m_intAssetUserDefined10, Object))
        drRow(Ordinals.AssetUserDefined11) = If(m_dAssetUserDefined11 Is Nothing, DBNull.Value, CType(m_dAssetUserDefined11, Object))
        drRow(Ordinals.AssetUserDefined12) = If(m_dAssetUserDefined12 Is Nothing, DBNull.Value, CType(m_dAssetUserDefined12, Object))
        drRow(Ordinals.AssetUserDefined13) = If(m_dAssetUserDefined13 Is Nothing, DBNull.Value, CType(m_dAssetUserDefined13, Object))
        drRow(Ordinals.AssetUserDefined14) = If(m_dAssetUserDefined14 Is Nothing, DBNull.Value, CType(m_dAssetUserDefined14, Object))
        drRow(Ordinals.AssetUserDefined15) = If(m_dAssetUserDefined15 Is Nothing, DBNull.Value, CType(m_dAssetUserDefined15, Object))
        drRow(Ordinals.AssetTypeID) = m_lngAssetTypeID
        drRow(Ordinals.AssetNo) = m_strAssetNo
        drRow(Ordinals.AssetIsDisposed) = m_blnAssetIsDisposed
        drRow(Ordinals.AssetPicture) = If(m_abytAssetPicture Is Nothing, DBNull.Value, CType(m_abytAssetPicture, Object))
        drRow(Ordinals.AssetIsMaintained) = m_blnAssetIsMaintained
        drRow(Ordinals.AssetDueBackDate) = m_dAssetDueBackDate
        drRow(Ordinals.AssetIsCheckedOut) = m_blnAssetIsCheckedOut
        drRow(Ordinals.AssetNextMaintenance) = m_dAssetNextMaintenance
        drRow(Ordinals.AssetIsConsumable) = If(m_blnAssetIsConsumable Is Nothing, DBNull.Value, CType(m_blnAssetIsConsumable, Object))
        drRow(Ordinals.AssetCategoryCode) = If(m_strAssetCategoryCode Is Nothing, DBNull.Value, CType(m_strAssetCategoryCode, Object))
        drRow(Ordinals.AssetItemCode) = If(m_decAssetItemCode Is Nothing, DBNull.Value, CType(m_decAssetItemCode, Object))
        drRow(Ordinals.AssetItemBarCode) = If(m_strAssetItemBarCode Is Nothing, DBNull.Value, CType(m_strAssetItemBarCode, Object))
        drRow(Ordinals.AssetGuid) = m_gAssetGuid
    End Sub

    ''' <summary>
    ''' Ordinals.AssetID is 0, which is also the index of the only column in CreateBulkDeleteTable,
    ''' so this addresses the right cell.
    ''' </summary>
    Protected Sub SetRowDelete(drRow As DataRow)
        drRow(Ordinals.AssetID) = m_lngAssetID
    End Sub

    ''' <summary>
    ''' Turns the 8-byte rowversion into a ULong. The counter is stored most significant byte first,
    ''' while BitConverter reads in machine order, so the array is reversed before the read. On a
    ''' little-endian machine, the bytes 00 00 00 00 00 00 07 D1 reverse to D1 07 00 00 00 00 00 00
    ''' and read as 0x07D1, which is 2001. Array.Reverse works in place, so the caller's array is
    ''' left reversed. Passing Nothing throws ArgumentNullException, and fewer than 8 bytes throw
    ''' ArgumentException.
    ''' </summary>
    Private Shared Function GetRowVersion(abytInput() As Byte) As ULong
        Array.Reverse(abytInput)
        Return BitConverter.ToUInt64(abytInput, 0)
    End Function

#End Region

#Region "Public Static Data Access Methods"

    ''' <summary>
    ''' Selects every eaAsset row with no filter or ORDER BY, so the list comes back in whatever
    ''' order the server returns. An empty table yields an empty list, never Nothing. The command is
    ''' disposed when the method returns.
    ''' </summary>
    Public Shared Function LoadAll(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As List(Of DbAsset)
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return LoadFromCommandList(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Returns the record whose AssetID equals the argument, or Nothing when no row matches. The ID
    ''' is sent as a BIGINT parameter instead of being concatenated into the WHERE text.
    ''' </summary>
    Public Shared Function LoadByID(lngAssetID As Long,
                                    ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As DbAsset
        Using scCommand As SqlCommand = CreateSelect(New String() {"[AssetID] = @AssetID"}, New SqlParameter() {CreateParam("@AssetID", SqlDbType.BigInt, lngAssetID)}, Nothing, scConnection, stTransaction)
            Return LoadFromCommand(scCommand)
        End Using
    End Function
#End Region

#Region "Public Data Access Methods"

    ''' <summary>
    ''' Chooses the statement from the flags. A new record is inserted, and a loaded record that has
    ''' changed is updated. A record that is neither is left alone without a round trip. Both
    ''' branches clear the flags only after the command succeeds, so an exception leaves them set
    ''' and the save can be retried. Requires an open connection, and any transaction passed must
    ''' belong to that connection.
    ''' </summary>
    Public Sub Save(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)
        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)
                ' The command's last statement, SELECT * FROM @Output, is its only result set.
                ' AssetID is in column 0 and the raw row version in column 1.
                Using drReader As SqlDataReader = scCommand.ExecuteReader
                    Try
                        If drReader.Read Then
                            ' Setting AssetID through the property raises PropertyChanged, so
                            ' bound views show the new key. Setting AssetRowVersion marks the
                            ' record dirty, which the assignment that follows undoes.
                            AssetID = CType(drReader(0), Long)
                            AssetRowVersion = GetRowVersion(drReader(1))
                        End If
                    Finally
                        drReader.Close()
                    End Try
                End Using
                ' Reached even if the reader returned no row. In that case AssetID and
                ' AssetRowVersion keep their earlier values, while the record still stops being
                ' new.
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using

        ElseIf m_blnIsDirty Then
            Using scCommand As SqlCommand = CreateUpdate(scConnection, stTransaction)
                SetParamsUpdate(scCommand)
                ' ExecuteScalar returns column 0 of the first output row, which is the new row
                ' version. If no row has this AssetID, the output table is empty and ExecuteScalar
                ' returns Nothing. GetRowVersion then throws, and the flags stay set.
                AssetRowVersion = GetRowVersion(scCommand.ExecuteScalar)
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using

        End If
    End Sub

    ''' <summary>
    ''' A record still marked new has no row yet, so nothing is sent. Otherwise the row with this
    ''' AssetID is deleted. Zero rows affected is not reported, and the flags are not changed, so
    ''' the object still looks like a stored record afterwards.
    ''' </summary>
    Public Sub Delete(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing)
        If m_blnIsNew Then Exit Sub
        Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
            SetParamsDelete(scCommand)
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

#End Region

#Region "Public Shared Methods"

    ''' <summary>
    ''' Sends only records that are new or dirty, then merges them with insert and update enabled
    ''' and delete disabled, so rows not in the list are untouched. For example, of five records
    ''' with two new and one edited, three go to the temp table, and the result could be Inserted 2,
    ''' Updated 1, Total 3. An edited record whose values already match the table produces no output
    ''' row and is not counted. An empty selection still creates and drops the temp table and
    ''' returns all zeros.
    ''' </summary>
    Public Shared Function Save(ByVal lstRecords As List(Of DbAsset),
                                 ByVal scConnection As SqlConnection,
                                 Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes
        Dim lstSave As New LinkedList(Of DbAsset)
        For Each tRecord As DbAsset In lstRecords
            If tRecord.m_blnIsNew OrElse tRecord.m_blnIsDirty Then lstSave.AddLast(tRecord)
        Next
        ' ToArray fixes the order that UploadMergeRecordsToTemp copies and that __RecordIndex__
        ' numbers from 0, so output rows can be matched back to these objects.
        Return BulkMerge(lstSave.ToArray, True, True, False, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Merges every record in the list with delete enabled and no partition fields, so the table is
    ''' made to equal the list. Rows whose AssetID is not in the list are deleted, which means an
    ''' empty list deletes every eaAsset row. Unlike Save, unchanged records are uploaded too, and
    ''' the MERGE's change test keeps them from being rewritten.
    ''' </summary>
    Public Shared Function Sync(ByVal lstRecords As List(Of DbAsset),
                                 ByVal scConnection As SqlConnection,
                             Optional ByVal stTransaction As SqlTransaction = Nothing) As Changes
        Return BulkMerge(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Deletes the rows whose AssetIDs appear in the list and returns the number of rows the server
    ''' removed. IDs with no matching row add nothing to the count. The records' new and dirty flags
    ''' are left untouched.
    ''' </summary>
    Public Shared Function Delete(ByVal lstRecords As List(Of DbAsset),
                               ByVal scConnection As SqlConnection,
                               Optional ByVal stTransaction As SqlTransaction = Nothing) As Integer
        Return BulkDelete(lstRecords.ToArray, scConnection, stTransaction)
    End Function

#End Region

#Region "Private Shared Methods"

    ''' <summary>
    ''' Runs the staging steps in the order they depend on. It creates #Source, bulk copies the
    ''' records, runs the MERGE and reads its output, and always drops #Source in Finally. The table
    ''' is created outside the Try, so a failed CREATE does not attempt to drop a table that does
    ''' not exist. #Source lives in the connection's session, so every step must use the same
    ''' connection and transaction, and dropping it is what lets the next bulk call create it again.
    ''' </summary>
    Private Shared Function BulkMerge(ByVal atRecords() As DbAsset,
                                 ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean,
                                 ByVal scConnection As SqlConnection,
                                         ByVal stTransaction As SqlTransaction) As Changes
        CreateMergeSourceTempTable(scConnection, stTransaction)
        Dim tChanges As Changes
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                tChanges = ProcessMerge(atRecords, scMerge, scConnection, stTransaction)
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
        ' Flags are cleared only after the merge and the drop succeed. They are cleared for every
        ' uploaded record, including those the MERGE skipped because nothing differed.
        For Each tRecord As DbAsset In atRecords
            tRecord.m_blnIsNew = False
            tRecord.m_blnIsDirty = False
        Next
        Return tChanges
    End Function

    ''' <summary>
    ''' Stages only the AssetIDs in a one-column #Source, then deletes the joined eaAsset rows. The
    ''' count is captured inside the Try, and #Source is dropped in Finally before the value reaches
    ''' the caller. An empty array still creates and drops the table and returns 0.
    ''' </summary>
    Private Shared Function BulkDelete(ByVal atRecords() As DbAsset,
                                 ByVal scConnection As SqlConnection,
                                         ByVal stTransaction As SqlTransaction) As Integer
        CreateDeleteSourceTempTable(scConnection, stTransaction)
        Try
            Dim drRow As DataRow, intTotal As Integer
            Using dtBulkDelete As DataTable = CreateBulkDeleteTable()
                For Each tRecord As DbAsset In atRecords
                    drRow = dtBulkDelete.NewRow
                    tRecord.SetRowDelete(drRow)
                    dtBulkDelete.Rows.Add(drRow)
                Next
                ' The bulk copy must run on the same connection and transaction as the CREATE so
                ' it can see the session's #Source. Columns are mapped by name.
                Using scBC As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    scBC.DestinationTableName = "#Source"
                    For Each tColumn As DataColumn In dtBulkDelete.Columns
                        scBC.ColumnMappings.Add(New SqlBulkCopyColumnMapping(tColumn.ColumnName, tColumn.ColumnName))
                    Next
                    scBC.WriteToServer(dtBulkDelete)
                End Using
            End Using
            Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                intTotal = scDelete.ExecuteNonQuery
            End Using
            Return intTotal
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
    End Function

    ''' <summary>
    ''' Reads the MERGE output, which has one row per inserted, updated or deleted target row:
    ''' AssetID, raw row version, the $action text and the source __RecordIndex__. For insert and
    ''' update rows, the index is used as the array position to write the server's AssetID and row
    ''' version back. For example, rows (501, v, INSERT, 0) and (7, v, UPDATE, 2) set
    ''' atRecords(0).AssetID to 501, refresh atRecords(2), and give Changes(1, 1, 0) with Total 2.
    ''' </summary>
    Private Shared Function ProcessMerge(ByVal atRecords() As DbAsset,
                                         ByVal scMerge As SqlCommand,
                                   ByVal scConnection As SqlConnection,
                                         ByVal stTransaction As SqlTransaction) As Changes
        Dim intInsertCount As Integer, intUpdateCount As Integer, intDeleteCount As Integer
        Using drResults As SqlDataReader = scMerge.ExecuteReader
            Try
                While drResults.Read
                    If Not drResults.IsDBNull(3) Then
                        ' CType narrows the BIGINT index to Integer. The value is a position in
                        ' atRecords because identity numbering started at 0 and followed the array
                        ' order.
                        With atRecords(CType(drResults(3), Integer))
                            .AssetID = CType(drResults(0), Long)
                            .AssetRowVersion = GetRowVersion(drResults(1))
                        End With
                    End If
                    ' $action yields INSERT, UPDATE or DELETE. ToLowerInvariant makes the match
                    ' independent of case, and any other text is ignored.
                    Select Case CType(drResults(2), String).ToLowerInvariant
                        Case "insert"
                            intInsertCount += 1
                        Case "update"
                            intUpdateCount += 1
                        Case "delete"
                            intDeleteCount += 1
                    End Select
                End While
            Finally
                drResults.Close()
            End Try
        End Using
        Return New Changes(intInsertCount, intUpdateCount, intDeleteCount)
    End Function

    ''' <summary>
    ''' Builds an in-memory DataTable with one row per record, in array order, then bulk copies it
    ''' into #Source. Mapping columns by name leaves __RecordIndex__ unmapped, so the identity
    ''' column numbers the rows 0, 1, 2 in the order they arrive. ProcessMerge relies on that number
    ''' equalling the array index.
    ''' </summary>
    Private Shared Sub UploadMergeRecordsToTemp(ByVal atRecords() As DbAsset, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Dim drRow As DataRow
        Using dtBulkMerge As DataTable = CreateBulkMergeTable()
            For Each tRecord As DbAsset In atRecords
                drRow = dtBulkMerge.NewRow
                tRecord.SetRowMerge(drRow)
                dtBulkMerge.Rows.Add(drRow)
            Next
            Using scBC As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                scBC.DestinationTableName = "#Source"
                For Each tColumn As DataColumn In dtBulkMerge.Columns
                    scBC.ColumnMappings.Add(New SqlBulkCopyColumnMapping(tColumn.ColumnName, tColumn.ColumnName))
                Next
                scBC.WriteToServer(dtBulkMerge)
            End Using
        End Using
    End Sub

    ''' <summary>
    ''' Creates the staging table with one column per DataTable column, plus __RecordIndex__, an
    ''' IDENTITY that starts at 0 and steps by 1. Text columns are NVARCHAR(MAX) and the picture is
    ''' VARBINARY(MAX), so staging does not cut them short. As temp-table columns, the text columns
    ''' take the tempdb collation, which is why the MERGE compares text with COLLATE
    ''' DATABASE_DEFAULT. Fails if #Source already exists in the session.
    ''' </summary>
    Protected Shared Sub CreateMergeSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Dim strTable As String = "CREATE TABLE [#Source] " _
                 & "([AssetID] BIGINT, [LocationID] BIGINT, [DepartmentID] BIGINT, [AssetSerialNo] NVARCHAR(MAX), [ConditionID] BIGINT," _
                  & " [AssetAdditionalInfo] NVARCHAR(MAX), [MaintenanceID] BIGINT, [AssetUserDefined1] NVARCHAR(MAX), [AssetUserDefined3] NVARCHAR(MAX), [AssetUserDefined2] NVARCHAR(MAX)," _
                   & " [AssetUserDefined4] NVARCHAR(MAX), [AssetUserDefined5] NVARCHAR(MAX), [AssetUserDefined6] NVARCHAR(MAX), [AssetUserDefined7] INT, [AssetUserDefined8] INT, [AssetUserDefined9] INT, [AssetUserDefined10] INT," _
                    & " [AssetUserDefined11] DATETIME, [AssetUserDefined12] DATETIME, [AssetUserDefined13] DATETIME, [AssetUserDefined14] DATETIME," _
                     & " [AssetUserDefined15] DATETIME, [AssetTypeID] BIGINT, [AssetNo] NVARCHAR(MAX), [AssetIsDisposed] BIT," _
                      & " [AssetPicture] VARBINARY(MAX), [AssetIsMaintained] BIT, [AssetDueBackDate] DATETIME, [AssetIsCheckedOut] BIT," _
                       & " [AssetNextMaintenance] DATETIME, [AssetIsConsumable] BIT, [AssetCategoryCode] NVARCHAR(MAX), [AssetItemCode] DECIMAL(29,9), [AssetItemBarCode] NVARCHAR(MAX), [AssetGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"
        Using scCommand As New SqlCommand(strTable, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' A smaller staging table holding only AssetID. It shares the #Source name with the merge
    ''' table, so a merge and a delete cannot both be staged on one connection at once.
    ''' </summary>
    Protected Shared Sub CreateDeleteSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Dim strTable As String = "CREATE TABLE [#Source] ([AssetID] BIGINT)"
        Using scCommand As New SqlCommand(strTable, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Called from the Finally blocks of both bulk paths, so the session is left without #Source
    ''' whether the steps in the Try succeeded or failed. If this DROP throws inside Finally, its
    ''' exception replaces any exception already propagating from the Try.
    ''' </summary>
    Protected Shared Sub DropSourceTempTable(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction)
        Dim strTable As String = "DROP TABLE [#Source]"
        Using scCommand As New SqlCommand(strTable, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            scCommand.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Column names must equal the #Source column names, because the bulk copy maps by name. Their
    ''' order must equal the Ordinals constants, because SetRowMerge writes by index. The
    ''' DataTable's own name does not choose the destination, since SqlBulkCopy is pointed at
    ''' #Source explicitly. Columns accept DBNull by default, which SetRowMerge uses for empty
    ''' values.
    ''' </summary>
    Private Shared Function CreateBulkMergeTable() As DataTable
        Dim dtBulkMerge = New DataTable("eaAsset")
        With dtBulkMerge.Columns
            .Add("AssetID", GetType(Long))
            .Add("LocationID", GetType(Long))
            .Add("DepartmentID", GetType(Long))
            .Add("AssetSerialNo", GetType(String))
            .Add("ConditionID", GetType(Long))
            .Add("AssetAdditionalInfo", GetType(String))
            .Add("MaintenanceID", GetType(Long))
            .Add("AssetUserDefined1", GetType(String))
            .Add("AssetUserDefined3", GetType(String))
            .Add("AssetUserDefined2", GetType(String))
            .Add("AssetUserDefined4", GetType(String))
            .Add("AssetUserDefined5", GetType(String))
            .Add("AssetUserDefined6", GetType(String))
            .Add("AssetUserDefined7", GetType(Integer))
            .Add("AssetUserDefined8", GetType(Integer))
            .Add("AssetUserDefined9", GetType(Integer))
            .Add("AssetUserDefined10", GetType(Integer))
            .Add("AssetUserDefined11", GetType(Date))
            .Add("AssetUserDefined12", GetType(Date))
            .Add("AssetUserDefined13", GetType(Date))
            .Add("AssetUserDefined14", GetType(Date))
            .Add("AssetUserDefined15", GetType(Date))
            .Add("AssetTypeID", GetType(Long))
            .Add("AssetNo", GetType(String))
            .Add("AssetIsDisposed", GetType(Boolean))
            .Add("AssetPicture", GetType(Byte()))
            .Add("AssetIsMaintained", GetType(Boolean))
            .Add("AssetDueBackDate", GetType(Date))
            .Add("AssetIsCheckedOut", GetType(Boolean))
            .Add("AssetNextMaintenance", GetType(Date))
            .Add("AssetIsConsumable", GetType(Boolean))
            .Add("AssetCategoryCode", GetType(String))
            .Add("AssetItemCode", GetType(Decimal))
            .Add("AssetItemBarCode", GetType(String))
            .Add("AssetGuid", GetType(Guid))
        End With
        Return dtBulkMerge
    End Function

    ''' <summary>
    ''' The one-column table for bulk deletes. Its single AssetID column matches the #Source made by
    ''' CreateDeleteSourceTempTable.
    ''' </summary>
    Private Shared Function CreateBulkDeleteTable() As DataTable
        Dim dtBulkDelete = New DataTable("eaAsset")
        With dtBulkDelete.Columns
            .Add("AssetID", GetType(Long))
        End With
        Return dtBulkDelete
    End Function

    ''' <summary>
    ''' Executes the command and builds a record from the first row only. Any further rows are
    ''' discarded when the reader closes, and no rows gives Nothing. The explicit Close in Finally
    ''' runs before Using disposes the reader.
    ''' </summary>
    Protected Shared Function LoadFromCommand(ByVal scCommand As SqlCommand) As DbAsset
        Dim tRecord As DbAsset = Nothing
        Using drResults As SqlDataReader = scCommand.ExecuteReader
            Try
                If drResults.Read Then tRecord = New DbAsset(drResults)
            Finally
                drResults.Close()
            End Try
        End Using
        Return tRecord
    End Function

    ''' <summary>
    ''' Builds one record per row, in reader order. Each DbAsset constructor reads the current row
    ''' before the next Read moves the reader on.
    ''' </summary>
    Protected Shared Function LoadFromCommandList(ByVal scCommand As SqlCommand) As List(Of DbAsset)
        Dim lstRecords As New List(Of DbAsset)
        Using drResults As SqlDataReader = scCommand.ExecuteReader
            Try
                While drResults.Read
                    lstRecords.Add(New DbAsset(drResults))
                End While
            Finally
                drResults.Close()
            End Try
        End Using
        Return lstRecords
    End Function

    ''' <summary>
    ''' Creates a parameter with an explicit SQL type instead of one inferred from the value, with
    ''' its value already set, ready to pass alongside a WHERE fragment to CreateSelect.
    ''' </summary>
    Protected Shared Function CreateParam(ByVal strName As String, ByVal sdtType As SqlDbType, ByVal objValue As Object) As SqlParameter
        Return New SqlParameter(strName, sdtType) With {.Value = objValue}
    End Function

    Protected Shared Function CreateSelect(ByVal astrWhere() As String, ByVal aspParams() As SqlParameter, ByVal astrSort() As String, ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String = "SELECT [AssetID], [LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode], [AssetGuid], [AssetRowVersion]" & vbNewLine & "FROM [eaAsset]"
        If astrWhere IsNot Nothing AndAlso astrWhere.Length > 0 Then strSQL &= vbNewLine & "WHERE (" & String.Join(")" & vbNewLine & "AND (", astrWhere) & ")"
        ' Sort terms are joined with commas, so {"[AssetNo]", "[AssetID] DESC"} gives ORDER BY
        ' [AssetNo], [AssetID] DESC.
        If astrSort IsNot Nothing AndAlso astrSort.Length > 0 Then strSQL &= vbNewLine & "ORDER BY " & String.Join(", ", astrSort)

        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        If aspParams IsNot Nothing AndAlso aspParams.Length > 0 Then scCommand.Parameters.AddRange(aspParams)
        Return scCommand
    End Function

    ''' <summary>
    ''' Inserts every column except AssetID and AssetRowVersion, which the table supplies, and
    ''' returns both generated values through OUTPUT INTO a table variable followed by a SELECT.
    ''' Routing OUTPUT through a table keeps the statement valid if the table has triggers, which a
    ''' bare OUTPUT clause does not allow. Parameters are added without values, in exactly the order
    ''' SetParamsInsert fills them by index.
    ''' </summary>
    Private Shared Function CreateInsert(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String = "DECLARE @Output TABLE([AssetID] BIGINT, [AssetRowVersion] VARBINARY(8));" & vbNewLine & "INSERT INTO [eaAsset] ([LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode], [AssetGuid])" & vbNewLine & "OUTPUT INSERTED.[AssetID], INSERTED.[AssetRowVersion] INTO @Output" & vbNewLine & "VALUES (@LocationID, @DepartmentID, @AssetSerialNo, @ConditionID, @AssetAdditionalInfo, @MaintenanceID, @AssetUserDefined1, @AssetUserDefined3, @AssetUserDefined2, @AssetUserDefined4, @AssetUserDefined5, @AssetUserDefined6, @AssetUserDefined7, @AssetUserDefined8, @AssetUserDefined9, @AssetUserDefined10, @AssetUserDefined11, @AssetUserDefined12, @AssetUserDefined13, @AssetUserDefined14, @AssetUserDefined15, @AssetTypeID, @AssetNo, @AssetIsDisposed, @AssetPicture, @AssetIsMaintained, @AssetDueBackDate, @AssetIsCheckedOut, @AssetNextMaintenance, @AssetIsConsumable, @AssetCategoryCode, @AssetItemCode, @AssetItemBarCode, @AssetGuid);" & vbNewLine & "SELECT * FROM @Output"
        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        With scCommand.Parameters
            .Add("@LocationID", SqlDbType.BigInt)
            .Add("@DepartmentID", SqlDbType.BigInt)
            ' NVarChar parameters are added without a size, so SqlClient sizes each one from the
            ' value it is given.
            .Add("@AssetSerialNo", SqlDbType.NVarChar)
            .Add("@ConditionID", SqlDbType.BigInt)
            .Add("@AssetAdditionalInfo", SqlDbType.NVarChar)
            .Add("@MaintenanceID", SqlDbType.BigInt)
            .Add("@AssetUserDefined1", SqlDbType.NVarChar)
            .Add("@AssetUserDefined3", SqlDbType.NVarChar)
            .Add("@AssetUserDefined2", SqlDbType.NVarChar)
            .Add("@AssetUserDefined4", SqlDbType.NVarChar)
            .Add("@AssetUserDefined5", SqlDbType.NVarChar)
            .Add("@AssetUserDefined6", SqlDbType.NVarChar)
            .Add("@AssetUserDefined7", SqlDbType.Int)
            .Add("@AssetUserDefined8", SqlDbType.Int)
            .Add("@AssetUserDefined9", SqlDbType.Int)
            .Add("@AssetUserDefined10", SqlDbType.Int)
            .Add("@AssetUserDefined11", SqlDbType.DateTime)
            .Add("@AssetUserDefined12", SqlDbType.DateTime)
            .Add("@AssetUserDefined13", SqlDbType.DateTime)
            .Add("@AssetUserDefined14", SqlDbType.DateTime)
            .Add("@AssetUserDefined15", SqlDbType.DateTime)
            .Add("@AssetTypeID", SqlDbType.BigInt)
            .Add("@AssetNo", SqlDbType.NVarChar)
            .Add("@AssetIsDisposed", SqlDbType.Bit)
            .Add("@AssetPicture", SqlDbType.VarBinary)
            .Add("@AssetIsMaintained", SqlDbType.Bit)
            .Add("@AssetDueBackDate", SqlDbType.DateTime)
            .Add("@AssetIsCheckedOut", SqlDbType.Bit)
            .Add("@AssetNextMaintenance", SqlDbType.DateTime)
            .Add("@AssetIsConsumable", SqlDbType.Bit)
            .Add("@AssetCategoryCode", SqlDbType.NVarChar)
            .Add("@AssetItemCode", SqlDbType.Decimal)
            .Add("@AssetItemBarCode", SqlDbType.NVarChar)
            .Add("@AssetGuid", SqlDbType.UniqueIdentifier)
        End With
        Return scCommand
    End Function

    Private Shared Function CreateUpdate(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String = "DECLARE @Output TABLE([AssetRowVersion] VARBINARY(8));" & vbNewLine & "UPDATE [eaAsset]" & vbNewLine & "SET [LocationID] = @LocationID, [DepartmentID] = @DepartmentID, [AssetSerialNo] = @AssetSerialNo, [ConditionID] = @ConditionID, [AssetAdditionalInfo] = @AssetAdditionalInfo, [MaintenanceID] = @MaintenanceID, [AssetUserDefined1] = @AssetUserDefined1, [AssetUserDefined3] = @AssetUserDefined3, [AssetUserDefined2] = @AssetUserDefined2, [AssetUserDefined4] = @AssetUserDefined4, [AssetUserDefined5] = @AssetUserDefined5, [AssetUserDefined6] = @AssetUserDefined6, [AssetUserDefined7] = @AssetUserDefined7, [AssetUserDefined8] = @AssetUserDefined8, [AssetUserDefined9] = @AssetUserDefined9, [AssetUserDefined10] = @AssetUserDefined10, [AssetUserDefined11] = @AssetUserDefined11, [AssetUserDefined12] = @AssetUserDefined12, [AssetUserDefined13] = @AssetUserDefined13, [AssetUserDefined14] = @AssetUserDefined14, [AssetUserDefined15] = @AssetUserDefined15, [AssetTypeID] = @AssetTypeID, [AssetNo] = @AssetNo, [AssetIsDisposed] = @AssetIsDisposed, [AssetPicture] = @AssetPicture, [AssetIsMaintained] = @AssetIsMaintained, [AssetDueBackDate] = @AssetDueBackDate, [AssetIsCheckedOut] = @AssetIsCheckedOut, [AssetNextMaintenance] = @AssetNextMaintenance, [AssetIsConsumable] = @AssetIsConsumable, [AssetCategoryCode] = @AssetCategoryCode, [AssetItemCode] = @AssetItemCode, [AssetItemBarCode] = @AssetItemBarCode, [AssetGuid] = @AssetGuid" & vbNewLine & "OUTPUT INSERTED.[AssetRowVersion] INTO @Output" & vbNewLine & "WHERE [AssetID] = @AssetID;" & vbNewLine & "SELECT * FROM @Output"
        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        With scCommand.Parameters
            .Add("@AssetID", SqlDbType.BigInt)
            .Add("@LocationID", SqlDbType.BigInt)
            .Add("@DepartmentID", SqlDbType.BigInt)
            .Add("@AssetSerialNo", SqlDbType.NVarChar)
            .Add("@ConditionID", SqlDbType.BigInt)
            .Add("@AssetAdditionalInfo", SqlDbType.NVarChar)
            .Add("@MaintenanceID", SqlDbType.BigInt)
            .Add("@AssetUserDefined1", SqlDbType.NVarChar)
            .Add("@AssetUserDefined3", SqlDbType.NVarChar)
            .Add("@AssetUserDefined2", SqlDbType.NVarChar)
            .Add("@AssetUserDefined4", SqlDbType.NVarChar)
            .Add("@AssetUserDefined5", SqlDbType.NVarChar)
            .Add("@AssetUserDefined6", SqlDbType.NVarChar)
            .Add("@AssetUserDefined7", SqlDbType.Int)
            .Add("@AssetUserDefined8", SqlDbType.Int)
            .Add("@AssetUserDefined9", SqlDbType.Int)
            .Add("@AssetUserDefined10", SqlDbType.Int)
            .Add("@AssetUserDefined11", SqlDbType.DateTime)
            .Add("@AssetUserDefined12", SqlDbType.DateTime)
            .Add("@AssetUserDefined13", SqlDbType.DateTime)
            .Add("@AssetUserDefined14", SqlDbType.DateTime)
            .Add("@AssetUserDefined15", SqlDbType.DateTime)
            .Add("@AssetTypeID", SqlDbType.BigInt)
            .Add("@AssetNo", SqlDbType.NVarChar)
            .Add("@AssetIsDisposed", SqlDbType.Bit)
            .Add("@AssetPicture", SqlDbType.VarBinary)
            .Add("@AssetIsMaintained", SqlDbType.Bit)
            .Add("@AssetDueBackDate", SqlDbType.DateTime)
            .Add("@AssetIsCheckedOut", SqlDbType.Bit)
            .Add("@AssetNextMaintenance", SqlDbType.DateTime)
            .Add("@AssetIsConsumable", SqlDbType.Bit)
            .Add("@AssetCategoryCode", SqlDbType.NVarChar)
            .Add("@AssetItemCode", SqlDbType.Decimal)
            .Add("@AssetItemBarCode", SqlDbType.NVarChar)
            .Add("@AssetGuid", SqlDbType.UniqueIdentifier)
        End With
        Return scCommand
    End Function

    Private Shared Function CreateDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String = "DELETE FROM [eaAsset]" & vbNewLine & "WHERE [AssetID] = @AssetID"
        Dim scCommand As New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
        scCommand.Parameters.Add("@AssetID", SqlDbType.BigInt)
        Return scCommand
    End Function

    ''' <summary>
    ''' Assembles a MERGE from #Source into eaAsset, matched on AssetID, adding the insert, delete
    ''' and update branches that the three flags enable. Every call in this class passes Nothing for
    ''' astrPartitionFields. The output goes into a table variable that the final SELECT returns,
    ''' with columns in the order AssetID, row version, action and record index, which ProcessMerge
    ''' reads by position.
    ''' </summary>
    Private Shared Function CreateBulkMerge(ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean, ByVal astrPartitionFields() As String,
                                     ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String = "DECLARE @Output TABLE([AssetID] BIGINT, [AssetRowVersion] VARBINARY(8), [__Action__] NVARCHAR(10), [__RecordIndex__] BIGINT);" & vbNewLine & "MERGE INTO [eaAsset] AS d" & vbNewLine & "USING [#Source] AS s" & vbNewLine & "ON (d.[AssetID] = s.[AssetID])" & vbNewLine
        ' Each partition field adds an equality to the match condition. For {"LocationID"}, the ON
        ' line gains AND (d.[LocationID] = s.[LocationID]). Field names are wrapped in brackets
        ' but otherwise inserted as given.
        If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then strSQL &= "AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d." & "[" & strField & "]" & " = s." & "[" & strField & "]").ToArray) & ")" & vbNewLine
        If blnInsert Then
            ' Source rows whose AssetID matches no target row are inserted. AssetID is left out of
            ' the column list, so the stored key comes from the table, and the OUTPUT returns it.
            strSQL &= "WHEN NOT MATCHED BY TARGET" & vbNewLine
            strSQL &= "    THEN INSERT ([LocationID], [DepartmentID], [AssetSerialNo], [ConditionID], [AssetAdditionalInfo], [MaintenanceID], [AssetUserDefined1], [AssetUserDefined3], [AssetUserDefined2], [AssetUserDefined4], [AssetUserDefined5], [AssetUserDefined6], [AssetUserDefined7], [AssetUserDefined8], [AssetUserDefined9], [AssetUserDefined10], [AssetUserDefined11], [AssetUserDefined12], [AssetUserDefined13], [AssetUserDefined14], [AssetUserDefined15], [AssetTypeID], [AssetNo], [AssetIsDisposed], [AssetPicture], [AssetIsMaintained], [AssetDueBackDate], [AssetIsCheckedOut], [AssetNextMaintenance], [AssetIsConsumable], [AssetCategoryCode], [AssetItemCode], [AssetItemBarCode], [AssetGuid])" & vbNewLine
            strSQL &= "    VALUES (s.[LocationID], s.[DepartmentID], s.[AssetSerialNo], s.[ConditionID], s.[AssetAdditionalInfo], s.[MaintenanceID], s.[AssetUserDefined1], s.[AssetUserDefined3], s.[AssetUserDefined2], s.[AssetUserDefined4], s.[AssetUserDefined5], s.[AssetUserDefined6], s.[AssetUserDefined7], s.[AssetUserDefined8], s.[AssetUserDefined9], s.[AssetUserDefined10], s.[AssetUserDefined11], s.[AssetUserDefined12], s.[AssetUserDefined13], s.[AssetUserDefined14], s.[AssetUserDefined15], s.[AssetTypeID], s.[AssetNo], s.[AssetIsDisposed], s.[AssetPicture], s.[AssetIsMaintained], s.[AssetDueBackDate], s.[AssetIsCheckedOut], s.[AssetNextMaintenance], s.[AssetIsConsumable], s.[AssetCategoryCode], s.[AssetItemCode], s.[AssetItemBarCode], s.[AssetGuid])" & vbNewLine
        End If
        If blnDelete Then
            If astrPartitionFields IsNot Nothing AndAlso astrPartitionFields.Length > 0 Then
                ' With partition fields, the delete is limited to target rows whose field equals a
                ' parameter named @ plus the field name, for example d.[LocationID] = @LocationID,
                ' instead of a value taken from the source rows.
                strSQL &= "WHEN NOT MATCHED BY SOURCE AND (" & String.Join(") AND (", astrPartitionFields.Select(Function(strField) "d." & "[" & strField & "]" & " = @" & strField).ToArray) & ")" & vbNewLine
            Else
                ' Without partition fields, every target row absent from #Source is deleted, which
                ' is how Sync removes rows missing from its list.
                strSQL &= "WHEN NOT MATCHED BY SOURCE" & vbNewLine
            End If
            strSQL &= "    THEN DELETE" & vbNewLine
        End If
        If blnUpdate Then
            ' The update runs only when at least one column differs under a NULL-aware test. A
            ' column counts as equal when both sides are non-NULL and equal, or when both are
            ' NULL. For example, target NULL against source 5 is a difference, while NULL against
            ' NULL is not, even though NULL = NULL alone is not true in SQL. Text is compared
            ' under COLLATE DATABASE_DEFAULT so the tempdb collation of #Source does not clash
            ' with the table's collation. Unchanged rows are neither updated nor output, so their
            ' row version is not refreshed.
            strSQL &= "WHEN MATCHED AND ((NOT ((d.[LocationID] IS NOT NULL AND s.[LocationID] IS NOT NULL AND d.[LocationID] = s.[LocationID]) OR (d.[LocationID] IS NULL AND s.[LocationID] IS NULL))) OR (NOT ((d.[DepartmentID] IS NOT NULL AND s.[DepartmentID] IS NOT NULL AND d.[DepartmentID] = s.[DepartmentID]) OR (d.[DepartmentID] IS NULL AND s.[DepartmentID] IS NULL))) OR (NOT ((d.[AssetSerialNo] IS NOT NULL AND s.[AssetSerialNo] IS NOT NULL AND d.[AssetSerialNo] COLLATE DATABASE_DEFAULT = s.[AssetSerialNo] COLLATE DATABASE_DEFAULT) OR (d.[AssetSerialNo] IS NULL AND s.[AssetSerialNo] IS NULL))) OR (NOT ((d.[ConditionID] IS NOT NULL AND s.[ConditionID] IS NOT NULL AND d.[ConditionID] = s.[ConditionID]) OR (d.[ConditionID] IS NULL AND s.[ConditionID] IS NULL))) OR (NOT ((d.[AssetAdditionalInfo] IS NOT NULL AND s.[AssetAdditionalInfo] IS NOT NULL AND d.[AssetAdditionalInfo] COLLATE DATABASE_DEFAULT = s.[AssetAdditionalInfo] COLLATE DATABASE_DEFAULT) OR (d.[AssetAdditionalInfo] IS NULL AND s.[AssetAdditionalInfo] IS NULL))) OR (NOT ((d.[MaintenanceID] IS NOT NULL AND s.[MaintenanceID] IS NOT NULL AND d.[MaintenanceID] = s.[MaintenanceID]) OR (d.[MaintenanceID] IS NULL AND s.[MaintenanceID] IS NULL))) OR (NOT ((d.[AssetUserDefined1] IS NOT NULL AND s.[AssetUserDefined1] IS NOT NULL AND d.[AssetUserDefined1] COLLATE DATABASE_DEFAULT = s.[AssetUserDefined1] COLLATE DATABASE_DEFAULT) OR (d.[AssetUserDefined1] IS NULL AND s.[AssetUserDefined1] IS NULL))) OR (NOT ((d.[AssetUserDefined3] IS NOT NULL AND s.[AssetUserDefined3] IS NOT NULL AND d.[AssetUserDefined3] COLLATE DATABASE_DEFAULT = s.[AssetUserDefined3] COLLATE DATABASE_DEFAULT) OR (d.[AssetUserDefined3] IS NULL AND s.[AssetUserDefined3] IS NULL))) OR (NOT ((d.[AssetUserDefined2] IS NOT NULL AND s.[AssetUserDefined2] IS NOT NULL AND d.[AssetUserDefined2] COLLATE DATABASE_DEFAULT = s.[AssetUserDefined2] COLLATE DATABASE_DEFAULT) OR (d.[AssetUserDefined2] IS NULL AND s.[AssetUserDefined2] IS NULL))) OR (NOT ((d.[AssetUserDefined4] IS NOT NULL AND s.[AssetUserDefined4] IS NOT NULL AND d.[AssetUserDefined4] COLLATE DATABASE_DEFAULT = s.[AssetUserDefined4] COLLATE DATABASE_DEFAULT) OR (d.[AssetUserDefined4] IS NULL AND s.[AssetUserDefined4] IS NULL))) OR (NOT ((d.[AssetUserDefined5] IS NOT NULL AND s.[AssetUserDefined5] IS NOT NULL AND d.[AssetUserDefined5] COLLATE DATABASE_DEFAULT = s.[AssetUserDefined5] COLLATE DATABASE_DEFAULT) OR (d.[AssetUserDefined5] IS NULL AND s.[AssetUserDefined5] IS NULL))) OR (NOT ((d.[AssetUserDefined6] IS NOT NULL AND s.[AssetUserDefined6] IS NOT NULL AND d.[AssetUserDefined6] COLLATE DATABASE_DEFAULT = s.[AssetUserDefined6] COLLATE DATABASE_DEFAULT) OR (d.[AssetUserDefined6] IS NULL AND s.[AssetUserDefined6] IS NULL))) OR (NOT ((d.[AssetUserDefined7] IS NOT NULL AND s.[AssetUserDefined7] IS NOT NULL AND d.[AssetUserDefined7] = s.[AssetUserDefined7]) OR (d.[AssetUserDefined7] IS NULL AND s.[AssetUserDefined7] IS NULL))) OR (NOT ((d.[AssetUserDefined8] IS NOT NULL AND s.[AssetUserDefined8] IS NOT NULL AND d.[AssetUserDefined8] = s.[AssetUserDefined8]) OR (d.[AssetUserDefined8] IS NULL AND s.[AssetUserDefined8] IS NULL))) OR (NOT ((d.[AssetUserDefined9] IS NOT NULL AND s.[AssetUserDefined9] IS NOT NULL AND d.[AssetUserDefined9] = s.[AssetUserDefined9]) OR (d.[AssetUserDefined9] IS NULL AND s.[AssetUserDefined9] IS NULL))) OR (NOT ((d.[AssetUserDefined10] IS NOT NULL AND s.[AssetUserDefined10] IS NOT NULL AND d.[AssetUserDefined10] = s.[AssetUserDefined10]) OR (d.[AssetUserDefined10] IS NULL AND s.[AssetUserDefined10] IS NULL))) OR (NOT ((d.[AssetUserDefined11] IS NOT NULL AND s.[AssetUserDefined11] IS NOT NULL AND d.[AssetUserDefined11] = s.[AssetUserDefined11]) OR (d.[AssetUserDefined11] IS NULL AND s.[AssetUserDefined11] IS NULL))) OR (NOT ((d.[AssetUserDefined12] IS NOT NULL AND s.[AssetUserDefined12] IS NOT NULL AND d.[AssetUserDefined12] = s.[AssetUserDefined12]) OR (d.[AssetUserDefined12] IS NULL AND s.[AssetUserDefined12] IS NULL))) OR (NOT ((d.[AssetUserDefined13] IS NOT NULL AND s.[AssetUserDefined13] IS NOT NULL AND d.[AssetUserDefined13] = s.[AssetUserDefined13]) OR (d.[AssetUserDefined13] IS NULL AND s.[AssetUserDefined13] IS NULL))) OR (NOT ((d.[AssetUserDefined14] IS NOT NULL AND s.[AssetUserDefined14] IS NOT NULL AND d.[AssetUserDefined14] = s.[AssetUserDefined14]) OR (d.[AssetUserDefined14] IS NULL AND s.[AssetUserDefined14] IS NULL))) OR (NOT ((d.[AssetUserDefined15] IS NOT NULL AND s.[AssetUserDefined15] IS NOT NULL AND d.[AssetUserDefined15] = s.[AssetUserDefined15]) OR (d.[AssetUserDefined15] IS NULL AND s.[AssetUserDefined15] IS NULL))) OR (NOT ((d.[AssetTypeID] IS NOT NULL AND s.[AssetTypeID] IS NOT NULL AND d.[AssetTypeID] = s.[AssetTypeID]) OR (d.[AssetTypeID] IS NULL AND s.[AssetTypeID] IS NULL))) OR (NOT ((d.[AssetNo] IS NOT NULL AND s.[AssetNo] IS NOT NULL AND d.[AssetNo] COLLATE DATABASE_DEFAULT = s.[AssetNo] COLLATE DATABASE_DEFAULT) OR (d.[AssetNo] IS NULL AND s.[AssetNo] IS NULL))) OR (NOT ((d.[AssetIsDisposed] IS NOT NULL AND s.[AssetIsDisposed] IS NOT NULL AND d.[AssetIsDisposed] = s.[AssetIsDisposed]) OR (d.[AssetIsDisposed] IS NULL AND s.[AssetIsDisposed] IS NULL))) OR (NOT ((d.[AssetPicture] IS NOT NULL AND s.[AssetPicture] IS NOT NULL AND d.[AssetPicture] = s.[AssetPicture]) OR (d.[AssetPicture] IS NULL AND s.[AssetPicture] IS NULL))) OR (NOT ((d.[AssetIsMaintained] IS NOT NULL AND s.[AssetIsMaintained] IS NOT NULL AND d.[AssetIsMaintained] = s.[AssetIsMaintained]) OR (d.[AssetIsMaintained] IS NULL AND s.[AssetIsMaintained] IS NULL))) OR (NOT ((d.[AssetDueBackDate] IS NOT NULL AND s.[AssetDueBackDate] IS NOT NULL AND d.[AssetDueBackDate] = s.[AssetDueBackDate]) OR (d.[AssetDueBackDate] IS NULL AND s.[AssetDueBackDate] IS NULL))) OR (NOT ((d.[AssetIsCheckedOut] IS NOT NULL AND s.[AssetIsCheckedOut] IS NOT NULL AND d.[AssetIsCheckedOut] = s.[AssetIsCheckedOut]) OR (d.[AssetIsCheckedOut] IS NULL AND s.[AssetIsCheckedOut] IS NULL))) OR (NOT ((d.[AssetNextMaintenance] IS NOT NULL AND s.[AssetNextMaintenance] IS NOT NULL AND d.[AssetNextMaintenance] = s.[AssetNextMaintenance]) OR (d.[AssetNextMaintenance] IS NULL AND s.[AssetNextMaintenance] IS NULL))) OR (NOT ((d.[AssetIsConsumable] IS NOT NULL AND s.[AssetIsConsumable] IS NOT NULL AND d.[AssetIsConsumable] = s.[AssetIsConsumable]) OR (d.[AssetIsConsumable] IS NULL AND s.[AssetIsConsumable] IS NULL))) OR (NOT ((d.[AssetCategoryCode] IS NOT NULL AND s.[AssetCategoryCode] IS NOT NULL AND d.[AssetCategoryCode] COLLATE DATABASE_DEFAULT = s.[AssetCategoryCode] COLLATE DATABASE_DEFAULT) OR (d.[AssetCategoryCode] IS NULL AND s.[AssetCategoryCode] IS NULL))) OR (NOT ((d.[AssetItemCode] IS NOT NULL AND s.[AssetItemCode] IS NOT NULL AND d.[AssetItemCode] = s.[AssetItemCode]) OR (d.[AssetItemCode] IS NULL AND s.[AssetItemCode] IS NULL))) OR (NOT ((d.[AssetItemBarCode] IS NOT NULL AND s.[AssetItemBarCode] IS NOT NULL AND d.[AssetItemBarCode] COLLATE DATABASE_DEFAULT = s.[AssetItemBarCode] COLLATE DATABASE_DEFAULT) OR (d.[AssetItemBarCode] IS NULL AND s.[AssetItemBarCode] IS NULL))) OR (NOT ((d.[AssetGuid] IS NOT NULL AND s.[AssetGuid] IS NOT NULL AND d.[AssetGuid] = s.[AssetGuid]) OR (d.[AssetGuid] IS NULL AND s.[AssetGuid] IS NULL))))" & vbNewLine
            ' Copies every staged column except AssetID, so the match key is never rewritten.
            strSQL &= "    THEN UPDATE SET d.[LocationID] = s.[LocationID], d.[DepartmentID] = s.[DepartmentID], d.[AssetSerialNo] = s.[AssetSerialNo], d.[ConditionID] = s.[ConditionID], d.[AssetAdditionalInfo] = s.[AssetAdditionalInfo], d.[MaintenanceID] = s.[MaintenanceID], d.[AssetUserDefined1] = s.[AssetUserDefined1], d.[AssetUserDefined3] = s.[AssetUserDefined3], d.[AssetUserDefined2] = s.[AssetUserDefined2], d.[AssetUserDefined4] = s.[AssetUserDefined4], d.[AssetUserDefined5] = s.[AssetUserDefined5], d.[AssetUserDefined6] = s.[AssetUserDefined6], d.[AssetUserDefined7] = s.[AssetUserDefined7], d.[AssetUserDefined8] = s.[AssetUserDefined8], d.[AssetUserDefined9] = s.[AssetUserDefined9], d.[AssetUserDefined10] = s.[AssetUserDefined10], d.[AssetUserDefined11] = s.[AssetUserDefined11], d.[AssetUserDefined12] = s.[AssetUserDefined12], d.[AssetUserDefined13] = s.[AssetUserDefined13], d.[AssetUserDefined14] = s.[AssetUserDefined14], d.[AssetUserDefined15] = s.[AssetUserDefined15], d.[AssetTypeID] = s.[AssetTypeID], d.[AssetNo] = s.[AssetNo], d.[AssetIsDisposed] = s.[AssetIsDisposed], d.[AssetPicture] = s.[AssetPicture], d.[AssetIsMaintained] = s.[AssetIsMaintained], d.[AssetDueBackDate] = s.[AssetDueBackDate], d.[AssetIsCheckedOut] = s.[AssetIsCheckedOut], d.[AssetNextMaintenance] = s.[AssetNextMaintenance], d.[AssetIsConsumable] = s.[AssetIsConsumable], d.[AssetCategoryCode] = s.[AssetCategoryCode], d.[AssetItemCode] = s.[AssetItemCode], d.[AssetItemBarCode] = s.[AssetItemBarCode], d.[AssetGuid] = s.[AssetGuid]" & vbNewLine
        End If
        ' INSERTED holds the new values for inserts and updates and NULLs for deletes.
        ' s.[__RecordIndex__] is NULL for deletes because no source row exists. A MERGE must end
        ' with a semicolon, which is supplied after the INTO target.
        strSQL &= "OUTPUT INSERTED.[AssetID], INSERTED.[AssetRowVersion], $action, s.[__RecordIndex__] INTO @Output;" & vbNewLine & "SELECT * FROM @Output"
        Return New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
    End Function

    ''' <summary>
    ''' Deletes every eaAsset row whose AssetID appears in #Source through an inner join. IDs that
    ''' match nothing are ignored, and a target row is removed once even if its ID is staged more
    ''' than once.
    ''' </summary>
    Private Shared Function CreateBulkDelete(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As SqlCommand
        Dim strSQL As String = "DELETE d" & vbNewLine & "FROM [eaAsset] d" & vbNewLine & "INNER JOIN [#Source] s ON d.[AssetID] = s.[AssetID]"
        Return New SqlCommand(strSQL, scConnection, stTransaction) With {.CommandTimeout = SQLTIMEOUT}
    End Function

    Public Property IsReadytoUpload As Boolean = False

    ''' <summary>
    ''' Looks a record up by AssetGuid instead of AssetID and returns Nothing when none matches. If
    ''' several rows share the Guid, only the first one the server returns is kept.
    ''' </summary>
    Public Shared Function LoadByGuid(ByVal gidAssetGuid As Guid, ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As DbAsset
        Using scCommand As SqlCommand = CreateSelect({"[AssetGuid] = @AssetGuid"}, {CreateParam("@AssetGuid", SqlDbType.UniqueIdentifier, gidAssetGuid)}, Nothing, scConnection, stTransaction)
            Return LoadFromCommand(scCommand)
        End Using

    End Function

    ''' <summary>
    ''' Reads the AssetID and AssetGuid of every row into a map from Guid to ID. Item assignment
    ''' overwrites, so a Guid stored on several rows ends up with the ID read last instead of
    ''' causing an error. This command sets no CommandTimeout, so the SqlCommand default of 30
    ''' seconds applies.
    ''' </summary>
    Public Shared Function GetDeviceToServerTranslationByGuid(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Dictionary(Of Guid, Long)
        Dim tDictionary As New Dictionary(Of Guid, Long)
        Dim strSQL As String = "SELECT [AssetID], [AssetGuid]" & vbNewLine & "FROM [eaAsset]"
        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            Using drResults As SqlDataReader = scCommand.ExecuteReader
                Try
                    While drResults.Read
                        ' Column 1 is the Guid and column 0 the ID, following the order of the
                        ' SELECT list.
                        tDictionary.Item(CType(drResults(1), Guid)) = CType(drResults(0), Long)
                    End While
                Finally
                    drResults.Close()
                End Try
            End Using
        End Using
        Return tDictionary
    End Function
    ''' <summary>
    ''' The same scan, keyed on AssetNo: maps each asset number to its AssetID, with later rows
    ''' overwriting earlier ones that share a number. The Dictionary uses its default string
    ''' comparer, so lookups are case-sensitive even if the column's collation is not.
    ''' </summary>
    Public Shared Function GetDeviceToServerTranslationByID(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Dictionary(Of String, Long)
        Dim tDictionary As New Dictionary(Of String, Long)
        Dim strSQL As String = "SELECT [AssetID], [AssetNO]" & vbNewLine & "FROM [eaAsset]"
        Using scCommand As New SqlCommand(strSQL, scConnection, stTransaction)
            Using drResults As SqlDataReader = scCommand.ExecuteReader
                Try
                    While drResults.Read
                        tDictionary.Item(CType(drResults(1), String)) = CType(drResults(0), Long)
                    End While
                Finally
                    drResults.Close()
                End Try
            End Using
        End Using
        Return tDictionary
    End Function

#End Region

#Region "Member Field Ordinals"
    ''' <summary>
    ''' Column positions shared by three places: the SELECT list in CreateSelect, the reader
    ''' constructor, and the DataTable from CreateBulkMergeTable through SetRowMerge. Changing any
    ''' of those lists means changing these numbers. The private constructor keeps the class from
    ''' being instantiated, so it only holds constants.
    ''' </summary>
    Protected NotInheritable Class Ordinals
        ''' <summary>
        ''' AssetRowVersion, at 35, exists only in the SELECT result. The merge DataTable stops at
        ''' AssetGuid, 34.
        ''' </summary>
        Public Const AssetID As Integer = 0,
                 LocationID As Integer = 1,
                 DepartmentID As Integer = 2,
                 AssetSerialNo As Integer = 3,
                 ConditionID As Integer = 4,
                 AssetAdditionalInfo As Integer = 5,
                 MaintenanceID As Integer = 6,
                 AssetUserDefined1 As Integer = 7,
                 AssetUserDefined3 As Integer = 8,
                 AssetUserDefined2 As Integer = 9,
                 AssetUserDefined4 As Integer = 10,
                 AssetUserDefined5 As Integer = 11,
                 AssetUserDefined6 As Integer = 12,
                 AssetUserDefined7 As Integer = 13,
                 AssetUserDefined8 As Integer = 14,
                 AssetUserDefined9 As Integer = 15,
                 AssetUserDefined10 As Integer = 16,
                 AssetUserDefined11 As Integer = 17,
                 AssetUserDefined12 As Integer = 18,
                 AssetUserDefined13 As Integer = 19,
                 AssetUserDefined14 As Integer = 20,
                 AssetUserDefined15 As Integer = 21,
                 AssetTypeID As Integer = 22,
                 AssetNo As Integer = 23,
                 AssetIsDisposed As Integer = 24,
                 AssetPicture As Integer = 25,
                 AssetIsMaintained As Integer = 26,
                 AssetDueBackDate As Integer = 27,
                 AssetIsCheckedOut As Integer = 28,
                 AssetNextMaintenance As Integer = 29,
                 AssetIsConsumable As Integer = 30,
                 AssetCategoryCode As Integer = 31,
                 AssetItemCode As Integer = 32,
                 AssetItemBarCode As Integer = 33,
                 AssetGuid As Integer = 34,
                 AssetRowVersion As Integer = 35
        Private Sub New()
        End Sub
    End Class
#End Region

#Region "Public Inner Classes"
    ''' <summary>
    ''' Counts returned by the bulk merge paths. Total is computed once in the constructor as the
    ''' sum, so assigning a count field later does not update it. For example, New Changes(2, 1, 0)
    ''' gives Total 3.
    ''' </summary>
    Public Structure Changes
        Public Total As Integer, Inserted As Integer, Updated As Integer, Deleted As Integer
        Public Sub New(ByVal intInserted As Integer, ByVal intUpdated As Integer, ByVal intDeleted As Integer)
            Total = intInserted + intUpdated + intDeleted
            Inserted = intInserted
            Updated = intUpdated
            Deleted = intDeleted
        End Sub
    End Structure
#End Region

#Region "Class Member Declarations"
    ''' <summary>
    ''' m_blnIsNew is set to True only by the public constructor and cleared by every save path.
    ''' m_blnIsDirty is set by property setters and cleared after saves. The shared methods read and
    ''' reset both flags on other instances, which Private access within the class allows.
    ''' </summary>
    Private m_blnIsNew As Boolean, m_blnIsDirty As Boolean
#End Region

#Region "Async Public Static Data Access Methods"

    ''' <summary>
    ''' Asynchronous form of LoadAll. The Await sits inside the Using block, so the command is not
    ''' disposed until the awaited read finishes.
    ''' </summary>
    Public Shared Async Function LoadAllAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of List(Of DbAsset))
        Using scCommand As SqlCommand = CreateSelect(Nothing, Nothing, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandListAsync(scCommand)
        End Using
    End Function

    ''' <summary>
    ''' Asynchronous form of LoadByID. Returns Nothing when no row matches, otherwise the record
    ''' built from the first row read.
    ''' </summary>
    Public Shared Async Function LoadByIDAsync(lngAssetID As Long,
                                    ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of DbAsset)
        Using scCommand As SqlCommand = CreateSelect(New String() {"[AssetID] = @AssetID"}, New SqlParameter() {CreateParam("@AssetID", SqlDbType.BigInt, lngAssetID)}, Nothing, scConnection, stTransaction)
            Return Await LoadFromCommandAsync(scCommand)
        End Using
    End Function
#End Region

#Region "Public Data Access Methods"

    ''' <summary>
    ''' Makes the same choice and resets the same flags as Save, with the database calls awaited.
    ''' The flags change only after the awaited command completes, so a failure leaves the record
    ''' new or dirty. Parameters are bound before the first Await. An edit made while the call is
    ''' pending is therefore not sent, and the flag reset afterwards also clears its dirty mark.
    ''' </summary>
    Public Async Function SaveAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task
        If m_blnIsNew Then
            Using scCommand As SqlCommand = CreateInsert(scConnection, stTransaction)
                SetParamsInsert(scCommand)
                Using drReader As SqlDataReader = Await scCommand.ExecuteReaderAsync
                    Try
                        If Await drReader.ReadAsync Then
                            AssetID = CType(drReader(0), Long)
                            AssetRowVersion = GetRowVersion(drReader(1))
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
                ' ExecuteScalarAsync yields the first output column as an Object. As in Save, an
                ' empty result gives Nothing, GetRowVersion throws, and the flags stay set.
                AssetRowVersion = GetRowVersion(Await scCommand.ExecuteScalarAsync)
                m_blnIsNew = False
                m_blnIsDirty = False
            End Using

        End If
    End Function

    ''' <summary>
    ''' Awaited form of Delete. Skips records still marked new, removes the row by AssetID
    ''' otherwise, and leaves both flags unchanged.
    ''' </summary>
    Public Async Function DeleteAsync(ByVal scConnection As SqlConnection, Optional ByVal stTransaction As SqlTransaction = Nothing) As Task
        If m_blnIsNew Then Exit Function
        Using scCommand As SqlCommand = CreateDelete(scConnection, stTransaction)
            SetParamsDelete(scCommand)
            Await scCommand.ExecuteNonQueryAsync
        End Using
    End Function

#End Region

#Region "Public Shared Methods"

    ''' <summary>
    ''' Asynchronous form of the shared Save. It filters to new or dirty records before merging with
    ''' insert and update only, so the same counting and flag rules apply.
    ''' </summary>
    Public Shared Async Function SaveAsync(ByVal lstRecords As List(Of DbAsset),
                                 ByVal scConnection As SqlConnection,
                                 Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        Dim lstSave As New LinkedList(Of DbAsset)
        For Each tRecord As DbAsset In lstRecords
            If tRecord.m_blnIsNew OrElse tRecord.m_blnIsDirty Then lstSave.AddLast(tRecord)
        Next
        Return Await BulkMergeAsync(lstSave.ToArray, True, True, False, scConnection, stTransaction)

    End Function

    ''' <summary>
    ''' Asynchronous form of Sync, with the same rule that rows not in the list are deleted, so an
    ''' empty list empties the table.
    ''' </summary>
    Public Shared Async Function SyncAsync(ByVal lstRecords As List(Of DbAsset),
                                 ByVal scConnection As SqlConnection,
                             Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Changes)
        Return Await BulkMergeAsync(lstRecords.ToArray, True, True, True, scConnection, stTransaction)
    End Function

    ''' <summary>
    ''' Asynchronous bulk delete that returns the number of rows the server removed and leaves the
    ''' records' flags untouched.
    ''' </summary>
    Public Shared Async Function DeleteAsync(ByVal lstRecords As List(Of DbAsset),
                               ByVal scConnection As SqlConnection,
                               Optional ByVal stTransaction As SqlTransaction = Nothing) As Task(Of Integer)
        Return Await BulkDeleteAsync(lstRecords.ToArray, scConnection, stTransaction)
    End Function

#End Region

#Region "Private Shared Methods"

    ''' <summary>
    ''' Follows the same sequence as BulkMerge. The CREATE and the MERGE are awaited, but the upload
    ''' through UploadMergeRecordsToTemp and the DROP in Finally run synchronously and block the
    ''' calling thread until they finish.
    ''' </summary>
    Private Shared Async Function BulkMergeAsync(ByVal atRecords() As DbAsset,
                                 ByVal blnInsert As Boolean, ByVal blnUpdate As Boolean, ByVal blnDelete As Boolean,
                                 ByVal scConnection As SqlConnection,
                                         ByVal stTransaction As SqlTransaction) As Task(Of Changes)
        Await CreateMergeSourceTempTableAsync(scConnection, stTransaction)
        Dim tChanges As Changes
        Try
            UploadMergeRecordsToTemp(atRecords, scConnection, stTransaction)
            Using scMerge As SqlCommand = CreateBulkMerge(blnInsert, blnUpdate, blnDelete, Nothing, scConnection, stTransaction)
                tChanges = Await ProcessMergeAsync(atRecords, scMerge, scConnection, stTransaction)
            End Using
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
        For Each tRecord As DbAsset In atRecords
            tRecord.m_blnIsNew = False
            tRecord.m_blnIsDirty = False
        Next
        Return tChanges
    End Function

    ''' <summary>
    ''' Mirrors BulkDelete. Table creation and the final DELETE are awaited, while WriteToServer and
    ''' the drop in Finally are synchronous calls.
    ''' </summary>
    Private Shared Async Function BulkDeleteAsync(ByVal atRecords() As DbAsset,
                                 ByVal scConnection As SqlConnection,
                                         ByVal stTransaction As SqlTransaction) As Task(Of Integer)
        Await CreateDeleteSourceTempTableAsync(scConnection, stTransaction)
        Try
            Dim drRow As DataRow, intTotal As Integer
            Using dtBulkDelete As DataTable = CreateBulkDeleteTable()
                For Each tRecord As DbAsset In atRecords
                    drRow = dtBulkDelete.NewRow
                    tRecord.SetRowDelete(drRow)
                    dtBulkDelete.Rows.Add(drRow)
                Next
                Using scBC As New SqlBulkCopy(scConnection, SqlBulkCopyOptions.Default, stTransaction)
                    scBC.DestinationTableName = "#Source"
                    For Each tColumn As DataColumn In dtBulkDelete.Columns
                        scBC.ColumnMappings.Add(New SqlBulkCopyColumnMapping(tColumn.ColumnName, tColumn.ColumnName))
                    Next
                    scBC.WriteToServer(dtBulkDelete)
                End Using
            End Using
            Using scDelete As SqlCommand = CreateBulkDelete(scConnection, stTransaction)
                intTotal = Await scDelete.ExecuteNonQueryAsync
            End Using
            Return intTotal
        Finally
            DropSourceTempTable(scConnection, stTransaction)
        End Try
    End Function

    ''' <summary>
    ''' Awaited copy of ProcessMerge. Each output row writes the server's AssetID and row version
    ''' back into the record at its __RecordIndex__, and its action text is tallied into Changes.
    ''' </summary>
    Private Shared Async Function ProcessMergeAsync(ByVal atRecords() As DbAsset,
                                         ByVal scMerge As SqlCommand,
                                   ByVal scConnection As SqlConnection,
                                         ByVal stTransaction As SqlTransaction) As Task(Of Changes)
        Dim intInsertCount As Integer, intUpdateCount As Integer, intDeleteCount As Integer
        Using drResults As SqlDataReader = Await scMerge.ExecuteReaderAsync
            Try
                While Await drResults.ReadAsync
                    ' A NULL index means the output row came from a deleted target row, which has
                    ' no staged record to update.
                    If Not drResults.IsDBNull(3) Then
                        With atRecords(CType(drResults(3), Integer))
                            .AssetID = CType(drResults(0), Long)
                            .AssetRowVersion = GetRowVersion(drResults(1))
                        End With
                    End If
                    Select Case CType(drResults(2), String).ToLowerInvariant
                        Case "insert"
                            intInsertCount += 1
                        Case "update"
                            intUpdateCount += 1
                        Case "delete"
                            intDeleteCount += 1
                    End Select
                End While
            Finally
                drResults.Close()
            End Try
        End Using
        Return New Changes(intInsertCount, intUpdateCount, intDeleteCount)
    End Function

    ''' <summary>
    ''' Awaited twin of CreateMergeSourceTempTable. The two column lists must stay identical,
    ''' because both feed the same UploadMergeRecordsToTemp and CreateBulkMerge.
    ''' </summary>
    Protected Shared Async Function CreateMergeSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        Dim strTable As String = "CREATE TABLE [#Source] " _
                 & "([AssetID] BIGINT, [LocationID] BIGINT, [DepartmentID] BIGINT, [AssetSerialNo] NVARCHAR(MAX), [ConditionID] BIGINT," _
                  & " [AssetAdditionalInfo] NVARCHAR(MAX), [MaintenanceID] BIGINT, [AssetUserDefined1] NVARCHAR(MAX), [AssetUserDefined3] NVARCHAR(MAX), [AssetUserDefined2] NVARCHAR(MAX)," _
                   & " [AssetUserDefined4] NVARCHAR(MAX), [AssetUserDefined5] NVARCHAR(MAX), [AssetUserDefined6] NVARCHAR(MAX), [AssetUserDefined7] INT, [AssetUserDefined8] INT, [AssetUserDefined9] INT, [AssetUserDefined10] INT," _
                    & " [AssetUserDefined11] DATETIME, [AssetUserDefined12] DATETIME, [AssetUserDefined13] DATETIME, [AssetUserDefined14] DATETIME," _
                     & " [AssetUserDefined15] DATETIME, [AssetTypeID] BIGINT, [AssetNo] NVARCHAR(MAX), [AssetIsDisposed] BIT," _
                      & " [AssetPicture] VARBINARY(MAX), [AssetIsMaintained] BIT, [AssetDueBackDate] DATETIME, [AssetIsCheckedOut] BIT," _
                       & " [AssetNextMaintenance] DATETIME, [AssetIsConsumable] BIT, [AssetCategoryCode] NVARCHAR(MAX), [AssetItemCode] DECIMAL(29,9), [AssetItemBarCode] NVARCHAR(MAX), [AssetGuid] UNIQUEIDENTIFIER, [__RecordIndex__] BIGINT IDENTITY(0, 1))"
        Using scCommand As New SqlCommand(strTable, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync
        End Using
    End Function

    ''' <summary>
    ''' Awaited twin of CreateDeleteSourceTempTable, creating the one-column #Source for
    ''' BulkDeleteAsync.
    ''' </summary>
    Protected Shared Async Function CreateDeleteSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        Dim strTable As String = "CREATE TABLE [#Source] ([AssetID] BIGINT)"
        Using scCommand As New SqlCommand(strTable, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync
        End Using
    End Function

    Protected Shared Async Function DropSourceTempTableAsync(ByVal scConnection As SqlConnection, ByVal stTransaction As SqlTransaction) As Task
        Dim strTable As String = "DROP TABLE [#Source]"
        Using scCommand As New SqlCommand(strTable, scConnection, stTransaction)
            scCommand.CommandTimeout = SQLTIMEOUT
            Await scCommand.ExecuteNonQueryAsync
        End Using
    End Function

    ''' <summary>
    ''' Awaited form of LoadFromCommand. Builds a record from the first row only and returns Nothing
    ''' when the command yields no rows.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandAsync(ByVal scCommand As SqlCommand) As Task(Of DbAsset)
        Dim tRecord As DbAsset = Nothing
        Using drResults As SqlDataReader = Await scCommand.ExecuteReaderAsync
            Try
                If Await drResults.ReadAsync Then tRecord = New DbAsset(drResults)
            Finally
                drResults.Close()
            End Try
        End Using
        Return tRecord
    End Function

    ''' <summary>
    ''' Awaited form of LoadFromCommandList. Each row is advanced with ReadAsync, but the
    ''' constructor then fetches the column values synchronously from the row already read.
    ''' </summary>
    Protected Shared Async Function LoadFromCommandListAsync(ByVal scCommand As SqlCommand) As Task(Of List(Of DbAsset))
        Dim lstRecords As New List(Of DbAsset)
        Using drResults As SqlDataReader = Await scCommand.ExecuteReaderAsync
            Try
                While Await drResults.ReadAsync
                    lstRecords.Add(New DbAsset(drResults))
                End While
            Finally
                drResults.Close()
            End Try
        End Using
        Return lstRecords
    End Function

#End Region

End Class
