' Holds the designer-managed half of the purchase form: the WithEvents control fields, forty-two
' sequential integer constants from 0 to 41, and per-instance state such as the database helper,
' binding source and data table. Field initializers create the helper, binding source and table
' before the constructor body runs, and the constructor then calls InitializeComponent.
Imports System.Data.SqlClient
Imports FlexCell

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPurchase
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing True), and is
            ' skipped when it was never created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents fields start as Nothing and must be assigned before any of their event handlers
    ''' can fire.
    ''' </summary>
    Friend WithEvents btnPrev As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboBillType As System.Windows.Forms.ComboBox
    Friend WithEvents tabFooter As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabTax As System.Windows.Forms.TabPage
    Friend WithEvents tabSettings As System.Windows.Forms.TabPage
    Friend WithEvents Label13 As System.Windows.Forms.Label

    ''' <summary>
    ''' Every constant has its own value with no gaps, so anything indexed by them depends on this
    ''' exact order; inserting one means renumbering those after it.
    ''' </summary>
    Public Const SNo As Integer = 0
    Public Const IId As Integer = 1
    Public Const ICo As Integer = 2
    Public Const INa As Integer = 3
    Public Const BId As Integer = 4
    Public Const BCo As Integer = 5
    Public Const Qty As Integer = 6
    Public Const Free As Integer = 7
    Public Const PRat As Integer = 8
    Public Const CRat As Integer = 9
    Public Const Rat As Integer = 10
    Public Const MRP As Integer = 11
    Public Const GroAmt As Integer = 12
    Public Const DisPer As Integer = 13
    Public Const DisAmt As Integer = 14
    Public Const EXD As Integer = 15
    Public Const Amt As Integer = 16
    Public Const txbl As Integer = 17
    Public Const Ntxbl As Integer = 18
    Public Const CPer As Integer = 19
    Public Const CAmt As Integer = 20
    Public Const SPer As Integer = 21
    Public Const SAmt As Integer = 22
    Public Const IPer As Integer = 23
    Public Const IAmt As Integer = 24
    Public Const CSPer As Integer = 25
    Public Const CSAmt As Integer = 26
    Public Const FCPer As Integer = 27
    Public Const FCAmt As Integer = 28
    Public Const TaxAmt As Integer = 29
    Public Const NetAmt As Integer = 30
    Public Const PInc As Integer = 31
    Public Const BCT As Integer = 32
    Public Const NBc As Integer = 33
    Public Const HSN As Integer = 34
    Public Const CCPer As Integer = 35
    Public Const CCAmt As Integer = 36
    Public Const Exp As Integer = 37
    Public Const TPer As Integer = 38
    Public Const BBD As Integer = 39
    Public Const Des As Integer = 40
    Public Const Mnf As Integer = 41

    ''' <summary>
    ''' Each form instance builds its own clsdbConnect when the field is initialized.
    ''' </summary>
    Private obj As clsdbConnect = New clsdbConnect("")
    Private RowCount As Integer
    Public VchType As String
    Private EditMode As Boolean
    Private RefID As Integer
    Private blnBind As Boolean

    ''' <summary>
    ''' The binding source and table are created once per form and kept for its lifetime.
    ''' </summary>
    Private bs As New BindingSource
    Private dt As New DataTable
    Private RowIndex As Integer

    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string operations on it do not need a null
    ''' check.
    ''' </summary>
    Private PartyGSTIN As String = ""

    ''' <summary>
    ''' InitializeComponent runs first so that the control fields are set before any later code uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
