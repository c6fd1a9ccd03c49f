' Holds the declarations for one part of a sales form: its designer controls, fixed grid column
' positions, a database helper and the state fields for voucher, party and table handling. The
' numeric constants give names to column positions, so code can read a cell by name instead of by
' a bare index. The other fields are form-level, so any method of the form can read or change them
' between events.
#Region "Imports"
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports FlexCell
Imports System.Drawing.Printing
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSales
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of this form attach to these controls' events through Handles
    ''' clauses, and Friend makes the controls reachable from other code in the same assembly.
    ''' </summary>
    Friend WithEvents lblSOH1 As System.Windows.Forms.Label
    Friend WithEvents txtEVchID As System.Windows.Forms.TextBox
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents txt As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents tabFooter As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabDetails As System.Windows.Forms.TabPage
    Friend WithEvents tabSettings As System.Windows.Forms.TabPage
    Friend WithEvents lblPriceList As System.Windows.Forms.Label
    Friend WithEvents tabAdvanced As System.Windows.Forms.TabPage
    Friend WithEvents cboSalesOrder As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents cboDeliveryNote As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents lblTable As System.Windows.Forms.Label
    Friend WithEvents clbKOT As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblTaxType As System.Windows.Forms.Label
    Friend WithEvents lblBillType As System.Windows.Forms.Label
    Friend WithEvents lblMobileNo As System.Windows.Forms.Label
    Friend WithEvents chkTakeAway As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Because it is declared WithEvents, the form's handlers for this worker's events can be
    ''' attached with Handles clauses.
    ''' </summary>
    Friend WithEvents bw As System.ComponentModel.BackgroundWorker

#Region "Variables"
    ''' <summary>
    ''' The constants run without gaps from 0 (SNo) to 39 (TPer), so a new column fits without
    ''' renumbering only if it takes 40.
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
    Public Const Des As Integer = 15
    Public Const EXD As Integer = 16
    Public Const Amt As Integer = 17
    Public Const txbl As Integer = 18
    Public Const Ntxbl As Integer = 19
    Public Const CPer As Integer = 20
    Public Const CAmt As Integer = 21
    Public Const SPer As Integer = 22
    Public Const SAmt As Integer = 23
    Public Const IPer As Integer = 24
    Public Const IAmt As Integer = 25
    Public Const CSPer As Integer = 26
    Public Const CSAmt As Integer = 27
    Public Const FCPer As Integer = 28
    Public Const FCAmt As Integer = 29
    Public Const TaxAmt As Integer = 30
    Public Const NetAmt As Integer = 31
    Public Const taxInc As Integer = 32
    Public Const BCT As Integer = 33
    Public Const HSN As Integer = 34
    Public Const CCPer As Integer = 35
    Public Const CCAmt As Integer = 36
    Public Const Exp As Integer = 37
    Public Const KOT As Integer = 38
    Public Const TPer As Integer = 39

    ''' <summary>
    ''' Created once with each form instance, so every method of the form uses the same helper
    ''' object.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    Dim RowCount As Integer

    ''' <summary>
    ''' In Visual Basic, As String applies to both names here, so VchType and strSql are both
    ''' strings; being Public, code outside the form can set them.
    ''' </summary>
    Public VchType, strSql As String
    Public isCashDesk As Boolean
    Public EditMode As Boolean
    Private RefId As Integer
    Private PrintScheme As String
    Private flgLoad As Boolean
    Private DNP As Boolean 'Delivery Note Pending
    Private SOP As Boolean 'Sales Order Pending

#End Region

#Region "Datagrid"

    ''' <summary>
    ''' Form-level fields, so the binding source, the table and the remembered row index persist
    ''' between events.
    ''' </summary>
    Private bs As BindingSource
    Dim dt As DataTable
    Private RowIndex As Integer
#End Region

#Region "Party Combo"
    ''' <summary>
    ''' Keeps the chosen party's id, name and GSTIN together so later steps can read them without
    ''' asking the combo again.
    ''' </summary>
    Private PartyId As Integer
    Private Party As String
    Private PartyGSTIN As String
#End Region

#Region "TableChange"

    ''' <summary>
    ''' A form-level flag, so its value persists between the event handlers that read or set it.
    ''' </summary>
    Private TableLoad As Boolean
#End Region


End Class
