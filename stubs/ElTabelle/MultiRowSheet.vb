' Stand-in for GrapeCity ElTabelle (commercial grid, not available here): the multi-row sheet.
' Owner-drawn: the column-header rows on top, then each record (the template's rows) below it,
' painted with the MRowColorPattern colours in turn; a vertical scroll bar scrolls by record.

Namespace GrapeCity.Win.ElTabelle

    ''' <summary>
    ''' Draws a multi-row grid itself: header rows from the layout on top, then one block of rows
    ''' per record, with the vertical scroll bar's value taken as the index of the first record
    ''' shown. Setting Data rebuilds the header cells and replaces every record with blank cells,
    ''' keeping the record count. Each record is a dictionary from template cell name to MCell,
    ''' filled by SetRecordCount. Records created while Data is still Nothing have no cells, so Item
    ''' throws for any name until a layout is set. UpdateScroll keeps the first shown record between
    ''' 0 and the count minus the records that fit. OnMouseClick turns the click height into a
    ''' record index the same way OnPaint lays records out, then raises CellNotify for each button
    ''' cell whose rectangle holds the point.
    ''' </summary>
    Public Class MultiRowSheet
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize

        ''' <summary>Raised when a button cell is clicked (template column and record index).</summary>
        Public Event CellNotify(ByVal sender As Object, ByVal e As MCellNotifyEventArgs)

        Private mobjData As TemplateData
        Private ReadOnly mlstRecords As New List(Of Dictionary(Of String, MCell))
        Private ReadOnly mobjVScroll As New VScrollBar With {.Dock = DockStyle.Right, .Visible = False}
        Private mintScrollBars As ScrollBars = ScrollBars.None

        Public ReadOnly Property ColumnHeaders As New MColumnHeaders
        Public ReadOnly Property RowHeaders As New MRowHeaders
        Public ReadOnly Property RowFooters As New MRowFooters
        Public Property AllowUserToAddMRows As Boolean
        Public Property AlternateMRowColor As Boolean
        Public Property MRowColorPattern As Color() = {}
        Public Property ActiveBorder As BorderLine
        Public Property SelectionType As SelectionType
        Public Property VScrollUnit As VScrollUnit

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = Color.White
            Controls.Add(mobjVScroll)
            AddHandler mobjVScroll.ValueChanged, Sub() Invalidate()
        End Sub

        ''' <summary>The layout; setting it applies its columns, captions and cells (records become blank).</summary>
        Public Property Data As TemplateData
            Get
                Return mobjData
            End Get
            Set(ByVal value As TemplateData)
                mobjData = value
                ReDim ColumnHeaders.mobjCells(value.mintWidths.Length - 1, value.mlstHeaders.Count - 1)
                For r As Integer = 0 To value.mlstHeaders.Count - 1
                    Dim strCaption() As String = value.mlstHeaders(r)
                    For c As Integer = 0 To value.mintWidths.Length - 1
                        ColumnHeaders.mobjCells(c, r) = New MHeaderCell(Me, If(c < strCaption.Length, strCaption(c), ""))
                    Next
                Next
                Dim intCount As Integer = mlstRecords.Count
                mlstRecords.Clear()
                SetRecordCount(intCount)
            End Set
        End Property

        Public Sub LoadTemplate(ByVal path As String)
            Using objStream As System.IO.Stream = System.IO.File.OpenRead(path)
                Data = New TemplateData(objStream)
            End Using
        End Sub

        ''' <summary>Number of records; 0 clears the sheet.</summary>
        Public Property MaxMRows As Integer
            Get
                Return mlstRecords.Count
            End Get
            Set(ByVal value As Integer)
                SetRecordCount(value)
            End Set
        End Property

        ''' <summary>The named cell of record mrow; a record past the end is added only while AllowUserToAddMRows.</summary>
        Default Public ReadOnly Property Item(ByVal mrow As Integer, ByVal cellName As String) As MCell
            Get
                If mrow < 0 OrElse (mrow >= mlstRecords.Count AndAlso Not AllowUserToAddMRows) Then
                    Throw New ArgumentOutOfRangeException("mrow", mrow, "no such record")
                End If
                If mrow >= mlstRecords.Count Then SetRecordCount(mrow + 1)
                Dim objCell As MCell = Nothing
                If Not mlstRecords(mrow).TryGetValue(cellName, objCell) Then
                    Throw New ArgumentException("no cell named " & cellName & " in the template", "cellName")
                End If
                Return objCell
            End Get
        End Property

        Public Property ScrollBars As ScrollBars
            Get
                Return mintScrollBars
            End Get
            Set(ByVal value As ScrollBars)
                mintScrollBars = value
                mobjVScroll.Visible = (value And ScrollBars.Vertical) <> 0
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Private Sub SetRecordCount(ByVal intCount As Integer)
            If intCount < mlstRecords.Count Then mlstRecords.RemoveRange(intCount, mlstRecords.Count - intCount)
            Do While mlstRecords.Count < intCount
                Dim dicRecord As New Dictionary(Of String, MCell)
                If mobjData IsNot Nothing Then
                    For Each objTc As TemplateCell In mobjData.mlstCells
                        dicRecord(objTc.Name) = New MCell(Me, objTc.Editor)
                    Next
                End If
                mlstRecords.Add(dicRecord)
            Loop
            UpdateScroll()
            Invalidate()
        End Sub

        ' ---- geometry ----

        Private Function RowHeight() As Integer
            Return Font.Height + 6
        End Function

        Private Function HeaderHeight() As Integer
            Return RowHeight() * ColumnHeaders.mobjCells.GetLength(1)
        End Function

        Private Function RecordHeight() As Integer
            Return RowHeight() * Math.Max(1, mobjData.mintRows)
        End Function

        ''' <summary>Rectangle of a cell at (row, col) covering span columns, in a block starting at y = intTop.</summary>
        Private Function CellRect(ByVal intRow As Integer, ByVal intCol As Integer, ByVal intSpan As Integer, ByVal intTop As Integer) As Rectangle
            Dim intX As Integer = 0
            Dim intW As Integer = 0
            For i As Integer = 0 To intCol + intSpan - 1
                If i < intCol Then intX += mobjData.mintWidths(i) Else intW += mobjData.mintWidths(i)
            Next
            Return New Rectangle(intX, intTop + intRow * RowHeight(), intW, RowHeight())
        End Function

        Private Function VisibleRecords() As Integer
            If mobjData Is Nothing Then Return 1
            Return Math.Max(1, (ClientSize.Height - HeaderHeight()) \ RecordHeight())
        End Function

        ' ---- scrolling ----

        Private Sub ScrollTo(ByVal intFirst As Integer)
            mobjVScroll.Value = Math.Max(0, Math.Min(intFirst, mlstRecords.Count - VisibleRecords()))
        End Sub

        Private Sub UpdateScroll()
            Dim intVisible As Integer = VisibleRecords()
            ScrollTo(mobjVScroll.Value)
            mobjVScroll.Maximum = Math.Max(0, mlstRecords.Count - 1)
            mobjVScroll.LargeChange = intVisible
            mobjVScroll.Enabled = mlstRecords.Count > intVisible
        End Sub

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            UpdateScroll()
        End Sub

        Protected Overrides Sub OnFontChanged(ByVal e As EventArgs)
            MyBase.OnFontChanged(e)
            UpdateScroll()
        End Sub

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            ScrollTo(mobjVScroll.Value - Math.Sign(e.Delta) * 3)
        End Sub

        ' ---- painting and clicks ----

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If mobjData IsNot Nothing Then
                For r As Integer = 0 To ColumnHeaders.mobjCells.GetLength(1) - 1
                    For c As Integer = 0 To ColumnHeaders.mobjCells.GetLength(0) - 1
                        DrawCell(e.Graphics, CellRect(r, c, 1, 0), SystemColors.Control, ColumnHeaders(c, r).Caption,
                                 StringAlignment.Center, ForeColor, False)
                    Next
                Next
                Dim intTop As Integer = HeaderHeight()
                For i As Integer = mobjVScroll.Value To mlstRecords.Count - 1
                    If intTop >= ClientSize.Height Then Exit For
                    Dim colBack As Color = BackColor
                    If AlternateMRowColor AndAlso MRowColorPattern.Length > 0 Then colBack = MRowColorPattern(i Mod MRowColorPattern.Length)
                    Dim rectRecord As Rectangle = CellRect(0, 0, mobjData.mintWidths.Length, intTop)
                    rectRecord.Height = RecordHeight()
                    Using objBrush As New SolidBrush(colBack)
                        e.Graphics.FillRectangle(objBrush, rectRecord)
                    End Using
                    For Each objTc As TemplateCell In mobjData.mlstCells
                        Dim objCell As MCell = mlstRecords(i)(objTc.Name)
                        Dim rect As Rectangle = CellRect(objTc.Row, objTc.Col, objTc.Span, intTop)
                        If objCell.Editor IsNot Nothing Then
                            DrawCell(e.Graphics, rect, colBack, objCell.Editor.Text, StringAlignment.Center, objCell.Editor.ForeColor, True)
                        Else
                            DrawCell(e.Graphics, rect, colBack, Convert.ToString(objCell.Value),
                                     If(objTc.RightAlign, StringAlignment.Far, StringAlignment.Near), ForeColor, False)
                        End If
                    Next
                    intTop += RecordHeight()
                Next
            End If
            ControlPaint.DrawBorder(e.Graphics, ClientRectangle, Color.Gray, ButtonBorderStyle.Solid)
        End Sub

        Private Sub DrawCell(ByVal g As Graphics, ByVal rect As Rectangle, ByVal colBack As Color, ByVal strText As String,
                             ByVal intAlign As StringAlignment, ByVal colFore As Color, ByVal blnButton As Boolean)
            Using objBack As New SolidBrush(colBack), objFore As New SolidBrush(colFore),
                  objFormat As New StringFormat With {.Alignment = intAlign, .LineAlignment = StringAlignment.Center,
                                                      .FormatFlags = StringFormatFlags.NoWrap, .Trimming = StringTrimming.EllipsisCharacter}
                g.FillRectangle(objBack, rect)
                g.DrawRectangle(Pens.Silver, rect.X, rect.Y, rect.Width - 1, rect.Height - 1)
                If blnButton Then ControlPaint.DrawButton(g, Rectangle.Inflate(rect, -1, -1), ButtonState.Normal)
                g.DrawString(strText, Font, objFore, RectangleF.Inflate(rect, -3, 0), objFormat)
            End Using
        End Sub

        Protected Overrides Sub OnMouseClick(ByVal e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If mobjData Is Nothing OrElse e.Button <> MouseButtons.Left OrElse e.Y < HeaderHeight() Then Return
            Dim i As Integer = mobjVScroll.Value + (e.Y - HeaderHeight()) \ RecordHeight()
            If i >= mlstRecords.Count Then Return
            Dim intTop As Integer = HeaderHeight() + (i - mobjVScroll.Value) * RecordHeight()
            For Each objTc As TemplateCell In mobjData.mlstCells
                If mlstRecords(i)(objTc.Name).Editor IsNot Nothing AndAlso
                   CellRect(objTc.Row, objTc.Col, objTc.Span, intTop).Contains(e.Location) Then
                    RaiseEvent CellNotify(Me, New MCellNotifyEventArgs(objTc.Col, i))
                End If
            Next
        End Sub

    End Class

End Namespace
