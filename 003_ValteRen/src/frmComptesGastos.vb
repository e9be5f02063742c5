<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmComptesGastos
    Inherits System.Windows.Forms.Form

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' A class-level Dim declares a Private field. This Boolean is False each time a new form
    ''' instance is constructed.
    ''' </summary>
    Dim mAmpliat As Boolean
    ''' <summary>
    ''' This field is also Private. It holds Nothing until code assigns it, so calling a String
    ''' member on it before then throws a NullReferenceException.
    ''' </summary>
    Dim mAnteriorPanel As String
End Class
