' Holds one part of a partial Windows Forms form class: a background worker wired for events, two
' runs of integer constants, and instance fields that keep the form's state between method calls.
' The constants give fixed positions that the class's code can use in place of literal numbers.
' Fields declared with Dim are shared by every method of the class but hidden from other classes.
Imports System.Drawing.Printing
Imports System.Data.SqlClient
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmFullPOS
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring it WithEvents lets methods bind to its events with Handles clauses, and assigning
    ''' a new worker moves those handlers to the new instance automatically.
    ''' </summary>
    Friend WithEvents bwLive As System.ComponentModel.BackgroundWorker

    ''' <summary>
    ''' These values run from 0 to 37 with no gaps or repeats, so each name maps to its own
    ''' position; a new entry would take 38, and renumbering one changes the meaning of every use of
    ''' that name.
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
    Public Const Des As Integer = 37

    ''' <summary>
    ''' This second run, 0 to 9, is numbered on its own, so KSNo and SNo are both 0; names from the
    ''' two runs are not interchangeable.
    ''' </summary>
    Public Const KSNo As Integer = 0
    Public Const KIId As Integer = 1
    Public Const KICo As Integer = 2
    Public Const KINa As Integer = 3
    Public Const KQty As Integer = 4
    Public Const KRat As Integer = 5
    Public Const KAmt As Integer = 6
    Public Const KPrn As Integer = 7
    Public Const KDes As Integer = 8
    Public Const KCId As Integer = 9

    ''' <summary>
    ''' Until they are assigned, reference fields such as bs, dt, dtKOT and Ctrl are Nothing,
    ''' Integer fields are 0, Boolean flags are False, and String fields such as strSql, TaxType and
    ''' PartyGSTIN are Nothing. Code that runs before they are set must allow for these defaults.
    ''' </summary>
    Dim obj As New clsdbConnect("")
    Dim RowCount As Integer
    Dim strSql As String
    Dim strKSql As String
    ''' <summary>
    ''' dtKOT, Printer, VchType, isCashDesk and TakeAway are Public and can be set from outside the
    ''' form, unlike the Dim fields, which are Private at class level.
    ''' </summary>
    Public dtKOT As DataTable
    Public Printer As String
    Public VchType As String
    Public isCashDesk As Boolean
    Public TakeAway As Boolean
    Dim EditMode As Boolean
    Dim RefId As Integer
    Dim isTable As Boolean
    Dim Savings As Boolean
    Dim bs As BindingSource
    Dim dt As DataTable
    Dim RowIndex As Integer
    Dim TaxType As String
    Dim PartyGSTIN As String
    Dim rIndex As Integer
    Dim cIndex As Integer
    Dim rKIndex As Integer
    Dim cKIndex As Integer
    Dim isKOT As Boolean
    Dim Hold As Boolean
    Dim isKOTPOS As Boolean
    Dim Ctrl As Control
    Dim BillList As Boolean
End Class
