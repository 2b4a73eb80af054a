' Stand-in for GrapeCity ElTabelle (commercial grid, not available here): cells, header objects,
' enums, event arguments and the button editor used with MultiRowSheet.

Namespace GrapeCity.Win.ElTabelle

    Public Enum DirectionMode
        None
        Hidden
    End Enum

    Public Enum SelectionType
        CellRange
    End Enum

    Public Enum VScrollUnit
        Row
    End Enum

    Public Enum BorderLineStyle
        None
        Thin
        Thick
    End Enum

    ''' <summary>Border of the active cell (kept, not drawn).</summary>
    Public Class BorderLine
        Friend ReadOnly mcolColor As Color
        Friend ReadOnly mintStyle As BorderLineStyle

        Public Sub New(ByVal color As Color, ByVal style As BorderLineStyle)
            mcolColor = color
            mintStyle = style
        End Sub
    End Class

    ''' <summary>A cell of one record; changing it repaints the sheet.</summary>
    Public Class MCell
        Private ReadOnly mobjSheet As Control
        Private mobjValue As Object
        Private mobjEditor As Editors.ButtonEditor

        Friend Sub New(ByVal sheet As Control, ByVal editor As Editors.ButtonEditor)
            mobjSheet = sheet
            mobjEditor = editor
        End Sub

        Public Property Value As Object
            Get
                Return mobjValue
            End Get
            Set(ByVal value As Object)
                mobjValue = value
                mobjSheet.Invalidate()
            End Set
        End Property

        ''' <summary>A ButtonEditor makes the cell a button; Nothing makes it a text cell.</summary>
        Public Property Editor As Editors.ButtonEditor
            Get
                Return mobjEditor
            End Get
            Set(ByVal value As Editors.ButtonEditor)
                mobjEditor = value
                mobjSheet.Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>A column-header cell.</summary>
    Public Class MHeaderCell
        Private ReadOnly mobjSheet As Control
        Private mstrCaption As String

        Friend Sub New(ByVal sheet As Control, ByVal caption As String)
            mobjSheet = sheet
            mstrCaption = caption
        End Sub

        Public Property Caption As String
            Get
                Return mstrCaption
            End Get
            Set(ByVal value As String)
                mstrCaption = value
                mobjSheet.Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>Column headers: ColumnHeaders(col, row) is the header cell of that column and header row.</summary>
    Public Class MColumnHeaders
        Friend mobjCells(-1, -1) As MHeaderCell

        Public Property AllowResize As DirectionMode

        Default Public ReadOnly Property Item(ByVal col As Integer, ByVal row As Integer) As MHeaderCell
            Get
                Return mobjCells(col, row)
            End Get
        End Property
    End Class

    ''' <summary>Row-header settings (kept, not drawn).</summary>
    Public Class MRowHeaders
        Public Property MaxMHeaders As Integer
        Public Property AllowResize As DirectionMode
    End Class

    ''' <summary>Row-footer settings (kept, not drawn).</summary>
    Public Class MRowFooters
        Public Property MaxMFooters As Integer
    End Class

    ''' <summary>Template column and record index of a cell.</summary>
    Public Class MPosition
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property MRow As Integer

        Friend Sub New(ByVal column As Integer, ByVal mrow As Integer)
            Me.Column = column
            Me.MRow = mrow
        End Sub
    End Class

    Public Class MCellNotifyEventArgs
        Inherits EventArgs

        Public ReadOnly Property Position As MPosition

        Friend Sub New(ByVal column As Integer, ByVal mrow As Integer)
            Position = New MPosition(column, mrow)
        End Sub
    End Class

End Namespace

Namespace GrapeCity.Win.ElTabelle.Editors

    ''' <summary>Makes a cell a button with this text and colour (one instance may serve many cells).</summary>
    Public Class ButtonEditor
        Public Property Text As String = ""
        Public Property ForeColor As Color = SystemColors.ControlText
    End Class

End Namespace
