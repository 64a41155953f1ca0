''' <summary>Cheque payment line of a purchase invoice: the cash payment dialog (account, currency,
''' rate, amount and its checks) with the cheque reference and date.</summary>
Public Class frm_pu_cheque_payment
    Inherits frm_pu_cash_payment
End Class
