' Declares a Windows Forms form whose designer-managed controls are held in WithEvents fields,
' alongside public integer constants and private working state such as a database helper, binding
' source, data table, counters and flags. The constructor sets up the controls, and Dispose
' releases the component container before handing off to the base form.
Imports System.Data.SqlClient
Imports System.Math
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmStockJournal

    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cboBillType As System.Windows.Forms.ComboBox
    Friend WithEvents lblBillType As System.Windows.Forms.Label
    Friend WithEvents cboState As System.Windows.Forms.ComboBox
    Friend WithEvents tabFooter As System.Windows.Forms.TabControl
    Friend WithEvents tabGeneral As System.Windows.Forms.TabPage
    Friend WithEvents tabTax As System.Windows.Forms.TabPage
    Friend WithEvents tabSettings As System.Windows.Forms.TabPage
    Friend WithEvents btnRateAutoCal As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' The constants run 0 through 6 and then jump to 16, so positions 7 to 15 have no name here.
    ''' </summary>
    Public Const SNo = 0
    Public Const BId = 1
    Public Const BCo = 2
    Public Const IId = 3
    Public Const ICo = 4
    Public Const INa = 5
    Public Const QtyIn = 6
    Public Const GroAmt = 16


    ''' <summary>
    ''' Field initializers run before the constructor body, so obj, bs and dt already exist when
    ''' InitializeComponent executes.
    ''' </summary>
    Private obj As New clsdbConnect("")
    Private RowCount As Integer
    Private VchType As String
    Private Qty As Integer
    Private Free As Integer
    Private Rate As Integer
    Private TaxInc As Integer
    Private EditMode As Boolean
    Private RefID As Integer
    Private RatePerCal As Boolean
    Private flgLoad As Boolean
    Dim bs As New BindingSource
    Dim dt As New DataTable
    Private RowIndex As Integer
    Dim PartyGSTIN As String = ""

    ''' <summary>
    ''' WithEvents control fields stay Nothing until InitializeComponent assigns them, so it must
    ''' run before anything touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures the base form is disposed even if disposing the container
        ' throws.
        Try
            ' The container is disposed only on explicit disposal, not on the finalizer path,
            ' where disposing is False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
