''' <summary>
''' Chooses whether the exchange rate date follows the quotation or the invoice.
''' </summary>
Friend Enum OptionExchangeRateDate
    RateDateAsQuotation = 1
    RateDateAsInvoice = 2
End Enum
