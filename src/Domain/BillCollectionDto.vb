Namespace Cylaza.Mediware.CAS.Domain

    ''' <summary>
    ''' Holds one bill's payment: SaveCollectionEntry inserts these values into collection, one per
    ''' column, and takes the module separately.
    ''' </summary>
    Public Class BillCollectionDto
        ''' <summary>
        ''' This serial both selects the bill to flag as collected and links the collection row to
        ''' it.
        ''' </summary>
        Public Property BMC_SLNO As Long
        Public Property CASHAMT As Decimal
        Public Property CASHSETTLED As Decimal
        Public Property CASHRET As Decimal
        Public Property CHEQUEAMT As Decimal
        Public Property CHEQUENO As String
        ''' <summary>
        ''' Nothing here, and in CARDEXPDATE, is stored as NULL.
        ''' </summary>
        Public Property CHEQUEDATE As Date?
        Public Property BMC_BANKTRANSTYPE As String
        Public Property BP_CODE As String
        Public Property BKC_CODE As String
        Public Property CHEQUEBANK As String
        Public Property CHEQUEBANKACNO As String
        Public Property CARDAMT As Decimal
        Public Property CARDEXPDATE As Date?
        Public Property NAMEONCARD As String
        Public Property CARDNO As String
        Public Property RECEIPTNO As String
        Public Property AUTHORITYCODE As String
        Public Property SW_CODE As String
        Public Property BMC_SWBKCODE As String
        Public Property CN_CODE As String
        Public Property US_CODE As String
        Public Property IPNO As String
    End Class

End Namespace
