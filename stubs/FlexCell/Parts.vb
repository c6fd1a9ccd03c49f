' Stand-in for the commercial FlexCell grid control, which can't be had here: the enums and the
' Cell, Column, Row and ComboBox classes, written from the program's calls (the grid is in Grid.vb).

Namespace FlexCell

    ' RightCenter = 10 because the program writes the literal 10 where it means RightCenter.
    Public Enum AlignmentEnum
        GeneralGeneral = 0
        RightCenter = 10
    End Enum

    ' The program writes the literal 6 where it means Numeric, and Custom on the same columns.
    Public Enum MaskEnum
        None = 0
        Numeric = 6
        Custom = 6
    End Enum

    ' ComboBox = 1 and Calendar = 3 because the program writes those literals.
    Public Enum CellTypeEnum
        DefaultType = 0
        TextBox = 0
        ComboBox = 1
        CalendarCombo = 2
        Calendar = 3
        DateTimePicker = 4
    End Enum

    Public Enum BorderStyleEnum
        None = 0
        Light3D = 1
        Raised = 2
        Sunken3D = 3
    End Enum

    Public Enum SelectionModeEnum
        Free = 0
        ByRow = 1
    End Enum

    ''' <summary>A handle to one cell of a grid.</summary>
    Public Class Cell
        Private ReadOnly grid As Grid

        Friend Sub New(grid As Grid, row As Integer, col As Integer)
            Me.grid = grid
            Me.Row = row
            Me.Col = col
        End Sub

        Public ReadOnly Property Row As Integer
        Public ReadOnly Property Col As Integer

        ''' <summary>The cell's text; the live editor text while the cell is being edited. Writing it
        ''' raises CellChange when the text changes.</summary>
        Public Property Text As String
            Get
                Return grid.GetText(Row, Col)
            End Get
            Set(value As String)
                grid.SetText(Row, Col, value)
            End Set
        End Property

        ''' <summary>A locked cell takes no typing; code can still write it.</summary>
        Public Property Locked As Boolean
            Get
                Return grid.RowLocked(Row)(Col)
            End Get
            Set(value As Boolean)
                grid.RowLocked(Row)(Col) = value
            End Set
        End Property

        ''' <summary>Makes this the active cell and gives the grid the focus.</summary>
        Public Sub SetFocus()
            grid.Activate(Row, Col, True)
        End Sub
    End Class

    ''' <summary>Per-column settings.</summary>
    Public Class Column
        Private ReadOnly grid As Grid
        Private mVisible As Boolean = True
        Private mWidth As Short

        Friend Sub New(grid As Grid, width As Short)
            Me.grid = grid
            mWidth = width
        End Sub

        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                grid.ColumnChanged()
            End Set
        End Property

        ''' <summary>Width in pixels.</summary>
        Public Property Width As Short
            Get
                Return mWidth
            End Get
            Set(value As Short)
                mWidth = Math.Max(CShort(0), value)
                grid.ColumnChanged()
            End Set
        End Property

        Public Property Locked As Boolean
        Public Property Alignment As AlignmentEnum
        Public Property CellType As CellTypeEnum
        Public Property Mask As MaskEnum
        ''' <summary>Most characters that can be typed (0: no limit).</summary>
        Public Property MaxLength As Integer
        ''' <summary>Most decimals the Numeric mask lets through.</summary>
        Public Property DecimalLength As Short
    End Class

    ''' <summary>A handle to one row of a grid.</summary>
    Public Class Row
        Private ReadOnly grid As Grid
        Private ReadOnly index As Integer

        Friend Sub New(grid As Grid, index As Integer)
            Me.grid = grid
            Me.index = index
        End Sub

        ''' <summary>Ends any edit, removes the row and moves the later rows up.</summary>
        Public Sub Delete()
            grid.DeleteRow(index)
        End Sub
    End Class

    ''' <summary>The in-cell list of a combo column (one per column, shared by its rows). A top-level
    ''' class because the program tests GetType.ToString = "FlexCell.ComboBox".</summary>
    Public Class ComboBox
        Inherits System.Windows.Forms.ComboBox

        ''' <summary>Typing in the cell completes against the item texts.</summary>
        Public Property AutoComplete As Boolean

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Return Grid.IsGridKey(keyData) OrElse MyBase.IsInputKey(keyData)
        End Function
    End Class

End Namespace
