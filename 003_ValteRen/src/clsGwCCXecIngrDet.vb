' Declares an empty public class with no fields or methods.
Imports System.Windows.Forms
Imports System.Data.DataRow
Imports System.Data.OleDb
Imports System.String

Public Class clsGwCCXecIngrDet

End Class
