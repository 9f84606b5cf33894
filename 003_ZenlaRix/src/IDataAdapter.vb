' Declares the adapter contracts for seven report views and two updatable lookup tables; only
' interfaces are declared, with no query, paging or update logic. Each view interface pairs whole
' and paged fills for its own typed data set with the same pair over a plain DataSet. It also adds
' a Filter string and repeats the count and fill calls with one key argument, such as a company
' name or an asset ID. The two updatable interfaces drop Filter and add Update and a count with no
' key, and they look rows up by a Long ID. What each returned integer means is left to
' implementers.
Option Explicit On
Option Strict On

Imports Microsoft.VisualBasic
Imports System
Imports System.Data
Imports System.Data.SqlClient

#Region "Data Shaping Adapter Interface"

''' <summary>
''' The unkeyed overloads differ only in the declared type of the first argument, and with late
''' binding disallowed the choice is made at compile time. A variable declared As DataSet therefore
''' reaches the untyped FillPage and Fill, not the typed ones.
''' </summary>
Public Interface IvwReportCustomersDataAdapter
    Function FillPage(ByVal dataSet As _
      vwReportCustomersDataSet, ByVal startRow As Integer, _
      ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As _
      vwReportCustomersDataSet) As Integer
    Function FillPage(ByVal dataSet As DataSet, _
      ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As DataSet) As Integer

    ''' <summary>
    ''' Filter is a read-write string with no parameter, and nothing in the contract ties it to the
    ''' strCompanyName overloads, so any interaction between the two is up to the implementer.
    ''' </summary>
    Property Filter() As String

    ''' <summary>
    ''' The count takes the same company-name key as the keyed FillPage and Fill below, so a caller
    ''' can pair the count with paged fills for one key.
    ''' </summary>
    Function GetRecordCount(ByVal strCompanyName As String) As Integer

    ''' <summary>
    ''' The keyed FillPage has four parameters, so it cannot be confused with the three-parameter
    ''' overloads during overload resolution.
    ''' </summary>
    Function FillPage(ByVal dataSet As _
      vwReportCustomersDataSet, ByVal strCompanyName As String, _
      ByVal startRow As Integer, ByVal maxRows As Integer) _
      As Integer

    Function Fill(ByVal dataSet As _
      vwReportCustomersDataSet, ByVal strCompanyName As String) _
      As Integer

End Interface

#End Region

#Region "Data Shaping Adapter Interface"

''' <summary>
''' Same shape as the customers contract, keyed by a site description string instead of a company
''' name.
''' </summary>
Public Interface IvwReportLocationDataAdapter
    Function FillPage(ByVal dataSet As _
      vwReportLocationDataSet, ByVal startRow As Integer, _
      ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As _
      vwReportLocationDataSet) As Integer
    Function FillPage(ByVal dataSet As DataSet, _
      ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As DataSet) As Integer

    Property Filter() As String

    Function GetRecordCount(ByVal strSiteDescription As String) As Integer

    Function FillPage(ByVal dataSet As _
      vwReportLocationDataSet, ByVal strSiteDescription As String, _
      ByVal startRow As Integer, ByVal maxRows As Integer) _
      As Integer

    Function Fill(ByVal dataSet As _
      vwReportLocationDataSet, ByVal strSiteDescription As String) _
      As Integer

End Interface

#End Region

#Region "Data Shaping Adapter Interface"

''' <summary>
''' The asset-number key is a String here, unlike the Integer asset ID used by the transaction
''' interfaces further down.
''' </summary>
Public Interface IvwReportMaintenaceByAssetDataAdapter
    Function FillPage(ByVal dataSet As _
      vwReportMaintenaceByAssetDataSet, ByVal startRow As Integer, _
      ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As _
      vwReportMaintenaceByAssetDataSet) As Integer
    Function FillPage(ByVal dataSet As DataSet, _
      ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As DataSet) As Integer

    Property Filter() As String

    Function GetRecordCount(ByVal strAssetNo As String) As Integer

    Function FillPage(ByVal dataSet As _
      vwReportMaintenaceByAssetDataSet, ByVal strAssetNo As String, _
      ByVal startRow As Integer, ByVal maxRows As Integer) _
      As Integer

    Function Fill(ByVal dataSet As _
      vwReportMaintenaceByAssetDataSet, ByVal strAssetNo As String) _
      As Integer

End Interface

#End Region

#Region "Data Shaping Adapter Interface"

''' <summary>
''' Keyed by a department code string; the count and both keyed fills must accept the same code for
''' their results to line up.
''' </summary>
Public Interface IvwReportsEmployeeDataAdapter
    Function FillPage(ByVal dataSet As _
      vwReportsEmployeeDataSet, ByVal startRow As Integer, _
      ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As _
      vwReportsEmployeeDataSet) As Integer
    Function FillPage(ByVal dataSet As DataSet, _
      ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As DataSet) As Integer


    Property Filter() As String

    Function GetRecordCount(ByVal strDepartmentCode As String) As Integer

    Function FillPage(ByVal dataSet As _
      vwReportsEmployeeDataSet, ByVal strDepartmentCode As String, _
      ByVal startRow As Integer, ByVal maxRows As Integer) _
      As Integer

    Function Fill(ByVal dataSet As _
      vwReportsEmployeeDataSet, ByVal strDepartmentCode As String) _
      As Integer

End Interface

#End Region

#Region "Data Shaping Adapter Interface"

''' <summary>
''' Follows the same pattern, with a status string as the key for the count and keyed fills.
''' </summary>
Public Interface IvwStatusDataAdapter
    Function FillPage(ByVal dataSet As _
      vwStatusDataSet, ByVal startRow As Integer, _
      ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As _
      vwStatusDataSet) As Integer
    Function FillPage(ByVal dataSet As DataSet, _
      ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As DataSet) As Integer


    Property Filter() As String

    Function GetRecordCount(ByVal strStatus As String) As Integer

    Function FillPage(ByVal dataSet As _
      vwStatusDataSet, ByVal strStatus As String, _
      ByVal startRow As Integer, ByVal maxRows As Integer) _
      As Integer

    Function Fill(ByVal dataSet As _
      vwStatusDataSet, ByVal strStatus As String) _
      As Integer

End Interface

#End Region

#Region "Data Shaping Adapter Interface"

Public Interface IvwTransactionAllTypesDataAdapter
    Function FillPage(ByVal dataSet As _
      vwTransactionAllTypesDataSet, ByVal startRow As Integer, _
      ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As _
      vwTransactionAllTypesDataSet) As Integer
    Function FillPage(ByVal dataSet As DataSet, _
      ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As DataSet) As Integer


    Property Filter() As String

    ''' <summary>
    ''' Because intAssetID is an Integer, the keyed FillPage takes three adjacent Integers. Swapping
    ''' the asset ID with startRow or maxRows still compiles, so argument order must be checked by
    ''' hand.
    ''' </summary>
    Function GetRecordCount(ByVal intAssetID As Integer) As Integer

    Function FillPage(ByVal dataSet As _
      vwTransactionAllTypesDataSet, ByVal intAssetID As Integer, _
      ByVal startRow As Integer, ByVal maxRows As Integer) _
      As Integer

    Function Fill(ByVal dataSet As _
      vwTransactionAllTypesDataSet, ByVal intAssetID As Integer) _
      As Integer

End Interface

#End Region

#Region "Data Shaping Adapter Interface"

Public Interface IvwTransactionByTypeDataAdapter
    Function FillPage(ByVal dataSet As _
      vwTransactionByTypeDataSet, ByVal startRow As Integer, _
      ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As _
      vwTransactionByTypeDataSet) As Integer
    Function FillPage(ByVal dataSet As DataSet, _
      ByVal startRow As Integer, ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As DataSet) As Integer


    Property Filter() As String

    ''' <summary>
    ''' The transaction type ID comes before the asset ID here and in both keyed fills. Both are
    ''' Integer, so a transposed pair compiles silently; implementations and callers must keep this
    ''' order in all three members.
    ''' </summary>
    Function GetRecordCount(ByVal intTransactionTypeID As Integer, ByVal intAssetID As Integer) As Integer

    Function FillPage(ByVal dataSet As _
      vwTransactionByTypeDataSet, ByVal intTransactionTypeID As Integer, ByVal intAssetID As Integer, _
      ByVal startRow As Integer, ByVal maxRows As Integer) _
      As Integer

    Function Fill(ByVal dataSet As _
      vwTransactionByTypeDataSet, ByVal intTransactionTypeID As Integer, ByVal intAssetID As Integer) _
      As Integer

End Interface

#End Region
#Region "Data Updating Adapter Interface"
''' <summary>
''' Updatable adapters expose Update over a plain DataSet and a GetRecordCount with no key. Paging
''' is offered only through the typed data set; there is no untyped FillPage overload.
''' </summary>
Public Interface IxAddressTypesDataAdapter
    Function Update(ByVal dataSet As DataSet) As Integer
    Function GetRecordCount() As Integer
    Function FillPage(ByVal dataSet As _
       xAddressTypesDataSet, ByVal startRow As Integer, _
       ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As DataSet) As Integer

    ''' <summary>
    ''' This method and the keyed Fill below both look up by a Long ID, but one returns Boolean and
    ''' the other Integer. Callers must read the result according to the overload they call.
    ''' </summary>
    Function FillByAddressTypeID(ByVal dataSet As xAddressTypesDataSet, ByVal addressTypeID As Long) As Boolean
    Function Fill(ByVal dataSet As xAddressTypesDataSet) As Integer

    Function Fill(ByVal dataSet As xAddressTypesDataSet, ByVal addressTypeID As Long) As Integer
End Interface
#End Region
#Region "Data Updating Adapter Interface"
''' <summary>
''' Same member set as the address-type contract, with an attachment type ID as the Long key, so an
''' implementer can mirror that adapter member for member.
''' </summary>
Public Interface IxContactAttachmentTypeDataAdapter
    Function Update(ByVal dataSet As DataSet) As Integer
    Function GetRecordCount() As Integer
    Function FillPage(ByVal dataSet As _
       xContactAttachmentTypeDataSet, ByVal startRow As Integer, _
       ByVal maxRows As Integer) As Integer
    Function Fill(ByVal dataSet As DataSet) As Integer

    Function FillByAttachmentTypeID(ByVal dataSet As xContactAttachmentTypeDataSet, ByVal attachmentTypeID As Long) As Boolean
    Function Fill(ByVal dataSet As xContactAttachmentTypeDataSet) As Integer

    Function Fill(ByVal dataSet As xContactAttachmentTypeDataSet, ByVal attachmentTypeID As Long) As Integer
End Interface
#End Region
