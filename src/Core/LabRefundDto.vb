Namespace Cylaza.Mediware.CAS.Core
    ''' <summary>A lab refund or one of its rows; billcategory says what a row is for ("InsertBillDetl", "CancelRefund").</summary>
    Public Class LabRefundDto
        ''' <summary>
        ''' The properties down to RFC_CONSOLIDATE fill the lab_refund row that SaveRefundEntry
        ''' inserts in mode "S". In mode "D" only RFC_SLNO and RFC_CANCEL are read.
        ''' </summary>
        Public Property RFC_SLNO As String
        Public Property RFC_CACR As String
        Public Property BMC_SLNO As String
        ''' <summary>
        ''' The Decimal amounts cannot be Nothing. Any amount left unset is written as 0, not NULL.
        ''' </summary>
        Public Property RFN_GROAMT As Decimal
        Public Property RFN_DISAMT As Decimal
        Public Property RFN_NETAMT As Decimal
        Public Property RFC_FINYEAR As String
        Public Property RFC_PATIENT As String
        Public Property DMC_SLNO As String
        Public Property RC_CODE As String
        Public Property RFC_CANCEL As String
        Public Property US_CODE As String
        Public Property OU_CODE As String
        ''' <summary>
        ''' SaveRefundEntry casts this to an integer to move the refund number on, so it must hold
        ''' digits only, such as "000001".
        ''' </summary>
        Public Property RF_NO As String
        ''' <summary>
        ''' The Date properties are never Nothing. An unset one is written as the default Date
        ''' value.
        ''' </summary>
        Public Property RFD_DATE As Date
        Public Property CN_CODE As String
        Public Property RFC_COLLPRINT As String
        Public Property RPN_RTPTPAYABLE As Decimal
        Public Property RPN_RTTOTCOPAYMENT As Decimal
        Public Property BMN_RTCREDIT As Decimal
        Public Property RFN_CASH As Decimal
        Public Property RFN_CHEQUE As Decimal
        Public Property RFC_CHQNO As String
        Public Property RFD_CHQDATE As Date
        Public Property RFC_ACCNO As String
        Public Property RFC_BANKNAME As String
        Public Property RFN_CARD As Decimal
        Public Property RFC_CARDNO As String
        Public Property RFC_CARDNAME As String
        Public Property RFD_EXPDATE As Date
        Public Property RFC_CU_CODE As String
        Public Property MH_CODE As String
        Public Property RFC_MACHINE As String
        Public Property RFC_OSUSER As String
        Public Property RFC_MODULE As String
        Public Property RPN_RTTOTDEDUCT As Decimal
        Public Property RFC_INHOUSE As String
        Public Property RFC_PTCODE As String
        Public Property RFC_CONSOLIDATE As String

        ''' <summary>
        ''' These properties, together with shared ones such as RFC_SLNO, BMC_SLNO, RFN_DISAMT,
        ''' RFN_NETAMT, OU_CODE and RFD_DATE, fill one lab_refund_item row. BMC_CNT is text but is
        ''' cast to integer in SQL, so it must be the item's number as digits.
        ''' </summary>
        Public Property BMC_CNT As String
        Public Property PD_CODE As String
        Public Property LB_CODE As String
        Public Property PDN_RATE As Decimal
        Public Property PDN_QTY As Decimal
        Public Property RFN_QTY As Decimal
        Public Property BMN_DISPER As Decimal
        Public Property RPC_SCHEME As String
        Public Property RPN_RTCOPAYMENT As Decimal
        Public Property RPN_RTDEDUCT As Decimal
        Public Property RFC_IPOPPKCODE As String
        Public Property RFC_IPOPPACKAGE As String
        ''' <summary>
        ''' SaveRefundEntry acts on a row only when this is "InsertBillDetl" or "CancelRefund". A
        ''' row with any other value, or Nothing, is skipped.
        ''' </summary>
        Public Property billcategory As String
    End Class
End Namespace
