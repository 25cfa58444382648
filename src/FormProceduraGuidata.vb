Imports System.Resources
Imports System.Threading
Imports System.ComponentModel

Imports Controlli
Imports System.IO.Ports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FormProceduraGuidata
    Inherits System.Windows.Forms.Form

#Region "DichHome"
    ''' <summary>
    ''' Public, unlike the other fields, so code outside this form can read or set it directly.
    ''' </summary>
    Public inifile As String
    ''' <summary>
    ''' Stays Nothing until an array is assigned, so indexing it before then throws.
    ''' </summary>
    Private ricautComs() As String
    Private outpVal As Double
    Private cult As String
    Private fw As Integer   'firmware version
    Private oldts As Integer
    Private rtdohm As Integer
    Private device As Integer
    ''' <summary>
    ''' Typed as the IContainer interface and Nothing until assigned.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

#End Region

End Class
