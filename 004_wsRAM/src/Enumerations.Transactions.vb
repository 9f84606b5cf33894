''' <summary>
''' Transaction type numbers (eaTransactionTypes.TransactionTypeNo) under the names the screens pass to
''' getTransactionTypeID.
''' </summary>
Public Enum ITransactionTypeEnum As Integer
    Adjustment = 5
    MissingLocation = 8
    FoundLocation = 9
    AssetLocationChange = 10
End Enum

Public Enum TransactionTypes As Integer
    ttMove = 2
End Enum

Public Enum enumTransactionTypes As Integer
    AssetToMaintenance = 1
End Enum

''' <summary>
''' Inventory record status written into new consumable records by the Exo import.
''' </summary>
Public Enum eInventoryStatus As Integer
    Normal = 1
End Enum

''' <summary>
''' Where a code handed to a screen's ReceivedData came from.
''' </summary>
Public Enum enmTag As Integer
    AutoCheckInOut = 1
End Enum
