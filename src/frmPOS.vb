' Declares part of a Windows Forms form class: four designer controls, integer constants numbered
' 0 to 36, and fields holding the form's working state. Only declarations appear here, so how
' these members are used is decided by the form's other code.
Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPOS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnPendingBill As System.Windows.Forms.Button
    Friend WithEvents chkClosedBill As System.Windows.Forms.CheckBox
    Friend WithEvents gbKOT As System.Windows.Forms.GroupBox

#Region "Enum"
    ''' <summary>
    ''' Each constant names a distinct position, running without gaps from 0 to 36, so inserting one
    ''' in the middle means renumbering every later constant.
    ''' </summary>
    Public Const SNo As Integer = 0
    Public Const BId As Integer = 1
    Public Const BCo As Integer = 2
    Public Const IId As Integer = 3
    Public Const ICo As Integer = 4
    Public Const INa As Integer = 5
    Public Const MRP As Integer = 6
    Public Const Qty As Integer = 7
    Public Const Free As Integer = 8
    Public Const prt As Integer = 9
    Public Const CRat As Integer = 10
    Public Const Rat As Integer = 11
    Public Const groAmt As Integer = 12
    Public Const DisPer As Integer = 13
    Public Const DisAmt As Integer = 14
    Public Const Amt As Integer = 15
    Public Const txbl As Integer = 16
    Public Const Ntxbl As Integer = 17
    Public Const CPer As Integer = 18
    Public Const CAmt As Integer = 19
    Public Const SPer As Integer = 20
    Public Const SAmt As Integer = 21
    Public Const IPer As Integer = 22
    Public Const IAmt As Integer = 23
    Public Const CSPer As Integer = 24
    Public Const CSAmt As Integer = 25
    Public Const FCPer As Integer = 26
    Public Const FCAmt As Integer = 27
    Public Const TaxAmt As Integer = 28
    Public Const NetAmt As Integer = 29
    Public Const taxInc As Integer = 30
    Public Const BCT As Integer = 31
    Public Const HSN As Integer = 32
    Public Const CCPer As Integer = 33
    Public Const CCAmt As Integer = 34
    Public Const KOT As Integer = 35
    Public Const TPer As Integer = 36
#End Region

    ''' <summary>
    ''' The connection helper is created with an empty string argument as soon as the form object is
    ''' constructed, before any of the form's methods run.
    ''' </summary>
    Private obj As New clsdbConnect(""),  RowCount As Integer
    Public VchType As String, CDNClosing As Boolean
    Private EditMode As Boolean, RefId As Integer, PrintScheme As String
    ''' <summary>
    ''' The binding source and data table are only declared, so they stay Nothing until other code
    ''' assigns them.
    ''' </summary>
    Private bs As System.Windows.Forms.BindingSource
    Private dt As DataTable
    Private RowIndex As Integer
    Private PartyGSTIN As String
    Private rIndex As Integer, cIndex As Integer, Ctrl As Control
End Class
