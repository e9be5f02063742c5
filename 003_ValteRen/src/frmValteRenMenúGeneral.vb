' Declares fields of a partial Windows Forms form class: a Boolean flag, a read-only string
' collection, an integer and the container for designer components.
Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Core
Imports ICSharpCode.SharpZipLib.Zip

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmValteRenMenúGeneral
    Inherits System.Windows.Forms.Form

    Private mPrimeraActivació As Boolean

    Private mComLinArgs As ObjectModel.ReadOnlyCollection(Of String)


    #Region "Reintentar Systema operatiu"

    Private mSecond As Integer

    #End Region

    Private components As System.ComponentModel.IContainer

End Class
