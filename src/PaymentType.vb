''' <summary>
''' How a listed payment came about; C_Payment.PaymentType holds the name of the value.
''' </summary>
Public Enum PaymentType
    PayFromCustomPmnt
End Enum
