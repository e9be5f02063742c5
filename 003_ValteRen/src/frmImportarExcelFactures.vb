' Holds the designer component container and five fields of form state for a Windows Forms dialog.
Imports System.ComponentModel
Imports System.Security.Cryptography


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImportarExcelFactures
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

        ''' <summary>
        ''' Dim at class level gives Private access, so these fields are visible only inside this
        ''' form class.
        ''' </summary>
        Dim mBPlong As Integer
        Dim mCancelar As Boolean
        Dim mPlantilla As String
        Dim mEmesesRebudes As String
        Dim mFacturaDuplicada As Double

End Class
