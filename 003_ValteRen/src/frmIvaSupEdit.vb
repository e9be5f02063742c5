' Declares the fields of a Windows Forms edit window: public ones a caller can set from outside,
' and private helper objects created along with the form.
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmIvaSupEdit
    Inherits System.Windows.Forms.Form

    'Requerit per al Disseny de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public mIvSId As Long
    Public mAlta As Boolean

    Public mClsAssentCap As clsGwAssentCap
    Public mClsAssentDet As clsGwAssentDet

    Private mClsIvaSup As New clsGwIvaSup
    Private mClsPaís As New clsPaís
    Private mClsSiiTaulesDet As New clsGwSiiTaulesDet
    ''' <summary>
    ''' Declared without a size, so it stays Nothing until the class allocates it.
    ''' </summary>
    Private mIvSPerc() As Single
    Private mPrimeraActivació As Boolean
End Class
