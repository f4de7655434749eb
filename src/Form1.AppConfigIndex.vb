' Adds a set of Integer index settings to the nested AppConfig class, which Form1 splits across
' several partial files. No logic lives here: the values are plain auto-implemented properties
' with no validation, so any range rules must be enforced wherever they are assigned.
Imports System.Data.Odbc
Imports System.Management
Imports System.Net.Mail
Imports System.Runtime.Serialization.Formatters.Binary
Imports iTextSharp.text
Imports iTextSharp.text.pdf


Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Partial Public Class AppConfig


        ''' <summary>
        ''' Every Idx property is an auto-implemented Integer, so it reads 0 until something assigns
        ''' it.
        ''' </summary>
        Public Property IdxQtePan As Integer
        Public Property IdxBat As Integer
        Public Property IdxQteBat As Integer
        Public Property IdxCofPv As Integer
        Public Property IdxQteCofPv As Integer
        Public Property IdxCofBat As Integer
        Public Property IdxQteCofBat As Integer
        Public Property IdxCofAc As Integer
        Public Property IdxQteCofAc As Integer
        ''' <summary>
        ''' IdxTva and its three suffixed variants are independent values; setting one leaves the
        ''' others unchanged.
        ''' </summary>
        Public Property IdxTva As Integer
        Public Property IdxTvaDistributeur As Integer
        Public Property IdxTvaElectricien As Integer
        Public Property IdxTvaPoseur As Integer
        Public Property IdxKit As Integer

    End Class

End Class
