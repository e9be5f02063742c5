''' <summary>
''' Holds the totals of one invoice as plain data, filled once through its constructor and then read
''' or changed through public properties. The figures are grouped into seven numbered Iva slots,
''' each with a rate, taxable base and tax amount, plus seven RecEq slots with only a rate and an
''' amount, followed by discount fields, a transaction date and the invoice lines. Nothing here
''' computes, validates or cross-checks the values, so totals, slot amounts and lines are consistent
''' only if the caller makes them so.
''' </summary>
Public Class Factura


    ''' <summary>
    ''' Held apart from the lines and from the slot amounts; no code here derives it from them or
    ''' compares it with them.
    ''' </summary>
    Public Property totalCost As Double
    Public Property totalGrossAmount As Double
    Public Property taxTypeCode As String
    ''' <summary>
    ''' Rates are kept as strings while bases and amounts are Double, so whatever format the caller
    ''' supplies, including Nothing, is stored unchanged.
    ''' </summary>
    Public Property taxRateIva1 As String
    ''' <summary>
    ''' Slot numbers match across the three properties of a slot: taxableBaseTotalAmount1 and
    ''' taxAmountTotalAmountIva1 belong with taxRateIva1, and so on through 7.
    ''' </summary>
    Public Property taxableBaseTotalAmount1 As Double
    Public Property taxAmountTotalAmountIva1 As Double
    Public Property taxRateIva2 As String
    Public Property taxableBaseTotalAmount2 As Double
    Public Property taxAmountTotalAmountIva2 As Double
    Public Property taxRateIva3 As String
    Public Property taxableBaseTotalAmount3 As Double
    Public Property taxAmountTotalAmountIva3 As Double
    Public Property taxRateIva4 As String
    Public Property taxableBaseTotalAmount4 As Double
    Public Property taxAmountTotalAmountIva4 As Double
    Public Property taxRateIva5 As String
    Public Property taxableBaseTotalAmount5 As Double
    Public Property taxAmountTotalAmountIva5 As Double
    Public Property taxRateIva6 As String
    Public Property taxableBaseTotalAmount6 As Double
    Public Property taxAmountTotalAmountIva6 As Double
    Public Property taxRateIva7 As String
    Public Property taxableBaseTotalAmount7 As Double
    Public Property taxAmountTotalAmountIva7 As Double
    ''' <summary>
    ''' RecEq slots have no taxable base property of their own; slot n is tied to Iva slot n only by
    ''' sharing the number n.
    ''' </summary>
    Public Property taxRateRecEqIva1 As String
    Public Property taxAmountTotalAmountRecEqIva1 As Double
    Public Property taxRateRecEqIva2 As String
    Public Property taxAmountTotalAmountRecEqIva2 As Double
    Public Property taxRateRecEqIva3 As String
    Public Property taxAmountTotalAmountRecEqIva3 As Double
    Public Property taxRateRecEqIva4 As String
    Public Property taxAmountTotalAmountRecEqIva4 As Double
    Public Property taxRateRecEqIva5 As String
    Public Property taxAmountTotalAmountRecEqIva5 As Double
    Public Property taxRateRecEqIva6 As String
    Public Property taxAmountTotalAmountRecEqIva6 As Double
    Public Property taxRateRecEqIva7 As String
    Public Property taxAmountTotalAmountRecEqIva7 As Double
    Public Property discountReason As String
    ''' <summary>
    ''' As with the tax rates, the discount rate is a string, while discountAmount beside it is a
    ''' Double.
    ''' </summary>
    Public Property discountRate As String
    Public Property discountAmount As Double
    ''' <summary>
    ''' The date is stored as text, so its format is whatever the caller passes, and no parsing or
    ''' checking takes place.
    ''' </summary>
    Public Property transactionDate As String
    ''' <summary>
    ''' The constructor stores the caller's list reference, so items added to or removed from that
    ''' list later also show up here.
    ''' </summary>
    Public Property invoiceLines As List(Of InvoiceLine)
    ''' <summary>
    ''' Arguments are bound by position, and the same pattern of String and Double parameters
    ''' repeats for every slot, so passing slot 2's base where slot 3's is expected still compiles
    ''' and simply fills the wrong property.
    ''' </summary>
    Sub New(ByVal totalCost As Double,
            ByVal totalGrossAmount As Double, ByVal taxTypeCode As String,
            ByVal taxRateIva1 As String, ByVal taxableBaseTotalAmount1 As Double, ByVal taxAmountTotalAmountIva1 As Double,
            ByVal taxRateIva2 As String, ByVal taxableBaseTotalAmount2 As Double, ByVal taxAmountTotalAmountIva2 As Double,
            ByVal taxRateIva3 As String, ByVal taxableBaseTotalAmount3 As Double, ByVal taxAmountTotalAmountIva3 As Double,
            ByVal taxRateIva4 As String, ByVal taxableBaseTotalAmount4 As Double, ByVal taxAmountTotalAmountIva4 As Double,
            ByVal taxRateIva5 As String, ByVal taxableBaseTotalAmount5 As Double, ByVal taxAmountTotalAmountIva5 As Double,
            ByVal taxRateIva6 As String, ByVal taxableBaseTotalAmount6 As Double, ByVal taxAmountTotalAmountIva6 As Double,
            ByVal taxRateIva7 As String, ByVal taxableBaseTotalAmount7 As Double, ByVal taxAmountTotalAmountIva7 As Double,
            ByVal taxRateRecEqIva1 As String, ByVal taxAmountTotalAmountRecEqIva1 As Double,
            ByVal taxRateRecEqIva2 As String, ByVal taxAmountTotalAmountRecEqIva2 As Double,
            ByVal taxRateRecEqIva3 As String, ByVal taxAmountTotalAmountRecEqIva3 As Double,
            ByVal taxRateRecEqIva4 As String, ByVal taxAmountTotalAmountRecEqIva4 As Double,
            ByVal taxRateRecEqIva5 As String, ByVal taxAmountTotalAmountRecEqIva5 As Double,
            ByVal taxRateRecEqIva6 As String, ByVal taxAmountTotalAmountRecEqIva6 As Double,
            ByVal taxRateRecEqIva7 As String, ByVal taxAmountTotalAmountRecEqIva7 As Double,
            ByVal discountReason As String, ByVal discountRate As String, ByVal discountAmount As Double, ByVal transactionDate As String, ByVal invoiceLines As List(Of InvoiceLine))
        ' Each parameter has the same name as its property, so Me. is needed on the left side;
        ' without it, each line would assign the parameter to itself and leave the property at its
        ' default.
        Me.totalCost = totalCost
        Me.totalGrossAmount = totalGrossAmount
        Me.taxTypeCode = taxTypeCode
        Me.taxRateIva1 = taxRateIva1
        Me.taxableBaseTotalAmount1 = taxableBaseTotalAmount1
        Me.taxAmountTotalAmountIva1 = taxAmountTotalAmountIva1
        Me.taxRateIva2 = taxRateIva2
        Me.taxableBaseTotalAmount2 = taxableBaseTotalAmount2
        Me.taxAmountTotalAmountIva2 = taxAmountTotalAmountIva2
        Me.taxRateIva3 = taxRateIva3
        Me.taxableBaseTotalAmount3 = taxableBaseTotalAmount3
        Me.taxAmountTotalAmountIva3 = taxAmountTotalAmountIva3
        Me.taxRateIva4 = taxRateIva4
        Me.taxableBaseTotalAmount4 = taxableBaseTotalAmount4
        Me.taxAmountTotalAmountIva4 = taxAmountTotalAmountIva4
        Me.taxRateIva5 = taxRateIva5
        Me.taxableBaseTotalAmount5 = taxableBaseTotalAmount5
        Me.taxAmountTotalAmountIva5 = taxAmountTotalAmountIva5
        Me.taxRateIva6 = taxRateIva6
        Me.taxableBaseTotalAmount6 = taxableBaseTotalAmount6
        Me.taxAmountTotalAmountIva6 = taxAmountTotalAmountIva6
        Me.taxRateIva7 = taxRateIva7
        Me.taxableBaseTotalAmount7 = taxableBaseTotalAmount7
        Me.taxAmountTotalAmountIva7 = taxAmountTotalAmountIva7
        ' The RecEq slots are filled after all seven Iva slots, in the same order as the
        ' constructor's parameter list.
        Me.taxRateRecEqIva1 = taxRateRecEqIva1
        Me.taxAmountTotalAmountRecEqIva1 = taxAmountTotalAmountRecEqIva1
        Me.taxRateRecEqIva2 = taxRateRecEqIva2
        Me.taxAmountTotalAmountRecEqIva2 = taxAmountTotalAmountRecEqIva2
        Me.taxRateRecEqIva3 = taxRateRecEqIva3
        Me.taxAmountTotalAmountRecEqIva3 = taxAmountTotalAmountRecEqIva3
        Me.taxRateRecEqIva4 = taxRateRecEqIva4
        Me.taxAmountTotalAmountRecEqIva4 = taxAmountTotalAmountRecEqIva4
        Me.taxRateRecEqIva5 = taxRateRecEqIva5
        Me.taxAmountTotalAmountRecEqIva5 = taxAmountTotalAmountRecEqIva5
        Me.taxRateRecEqIva6 = taxRateRecEqIva6
        Me.taxAmountTotalAmountRecEqIva6 = taxAmountTotalAmountRecEqIva6
        Me.taxRateRecEqIva7 = taxRateRecEqIva7
        Me.taxAmountTotalAmountRecEqIva7 = taxAmountTotalAmountRecEqIva7
        Me.discountReason = discountReason
        Me.discountRate = discountRate
        Me.discountAmount = discountAmount
        Me.transactionDate = transactionDate
        ' List(Of T) is a reference type, so this line shares the list with the caller rather than
        ' copying it.
        Me.invoiceLines = invoiceLines
    End Sub


End Class
