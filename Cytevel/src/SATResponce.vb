''' <summary>
''' Holds three fixed string keys and a small structure pairing a name with a URL, with no logic.
''' </summary>
Public Class SATResponce


    Public Const Checkout_Payment_ID As String = "checkout-payment-id"
    Public Const Order_StatusComplete As String = "order-status-complete"
    Public Const Checkout_All_Purchased As String = "checkout-all-purchased"

    ''' <summary>
    ''' As a value type, assigning an Order copies it; both fields default to Nothing and are
    ''' public.
    ''' </summary>
    Public Structure Order
        Dim Name As String
        Dim URL As String
    End Structure


End Class
