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
    ''' inifile is Public, so code outside the form can set it. It is Nothing until then.
    ''' </summary>
    Public inifile As String
    ''' <summary>
    ''' ricautComs is Nothing until an array is assigned. Its Length cannot be read before then, so
    ''' an empty result needs an explicit Nothing check.
    ''' </summary>
    Private ricautComs() As String
    ''' <summary>
    ''' outpVal starts at 0.0 until assigned.
    ''' </summary>
    Private outpVal As Double
    ''' <summary>
    ''' cult is Nothing until assigned.
    ''' </summary>
    Private cult As String
    ''' <summary>
    ''' fw holds 0 until it is assigned.
    ''' </summary>
    Private fw As Integer   'firmwarw version
    Private oldts As Integer
    Private rtdohm As Integer
    Private device As Integer
    Private components As System.ComponentModel.IContainer

#End Region

#Region "RevisedDichHome"

#End Region

End Class
