Partial Friend NotInheritable Class clseaCheckOutFrequency

    'Table and column names the Get methods of clseaCheckOutFrequency.GetDataSetAndRecordInTransaction.vb build their SQL from
    Private Const TABLE_NAME As String = "eaCheckOutFrequency"
    Private Const M_CHECKOUTFREQUENCYID As String = "CheckOutFrequencyID"
    Private Const M_CONTACTID As String = "ContactID"
    Private Const M_CHECKOUTFREQUENCYDATETIME As String = "CheckOutFrequencyDateTime"
    Private Const M_CHECKOUTFREQUENCYISMORNING As String = "CheckOutFrequencyIsMorning"

End Class
