' Declares part of a designer-generated Windows Forms form class, with late binding and implicit
' narrowing allowed by Option Strict Off.
Option Strict Off
Option Explicit On

Imports System
Imports System.Security.Cryptography.Xml
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Core
Imports System.Data.Odbc
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmImportarXmlFactures
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Starts at zero.
    ''' </summary>
    Dim mFacturaDuplicada As Double
End Class
