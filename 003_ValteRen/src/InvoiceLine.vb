''' <summary>
''' Holds one invoice line's item text, quantity, unit, price, cost, tax rate and table totals, set
''' together by the constructor and changeable afterwards through public properties.
''' </summary>
Public Class InvoiceLine
    Public Sub New(itemDectription As String, quantity As Double, unitOfMeasure As String, unitPriceWithoutTax As Single, totalCost As Double, taxRate As String, tableBaseTotalAmount As Double, taxAmountTotalAmount As Double)
        Me.itemDectription = itemDectription
        Me.quantity = quantity
        Me.unitOfMeasure = unitOfMeasure
        Me.unitPriceWithoutTax = unitPriceWithoutTax
        Me.totalCost = totalCost
        Me.taxRate = taxRate
        Me.tableBaseTotalAmount = tableBaseTotalAmount
        Me.taxAmountTotalAmount = taxAmountTotalAmount
    End Sub

    Public Property itemDectription As String
    Public Property quantity As Double
    Public Property unitOfMeasure As String
    ''' <summary>
    ''' Kept as Single while the other amounts are Double, so this price holds only single
    ''' precision.
    ''' </summary>
    Public Property unitPriceWithoutTax As Single
    Public Property totalCost As Double
    ''' <summary>
    ''' Stored as text, so this class does no arithmetic with the rate.
    ''' </summary>
    Public Property taxRate As String
    Public Property tableBaseTotalAmount As Double 'suma total del coste
    Public Property taxAmountTotalAmount As Double ' suma total de los impuestos   
End Class
