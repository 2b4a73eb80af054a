' Stand-in for GrapeCity ElTabelle (commercial grid, not available here): the layout of a MultiRowSheet.
'
' Layout file format (*.tbt): UTF-8 text, one item per line, fields separated by commas.
' Blank lines and lines starting with # are ignored.
'   WIDTHS,w0,w1,...                  column widths in pixels; their count is the number of columns.
'   HEADER,caption0,caption1,...      one line per column-header row, captions of columns 0, 1, ...
'                                     (missing captions are blank).
'   CELL,name,row,col,span,align,button
'                                     a named cell of a record: its row inside the record (0-based),
'                                     first column (0-based), number of columns it covers, L or R
'                                     (text alignment), and a button caption (empty = text cell,
'                                     otherwise the cell is drawn as a button with that caption).
' A record (multi-row) has as many rows as the highest CELL row + 1.
' Example:
'   WIDTHS,100,200
'   HEADER,コード,名称
'   CELL,CODE,0,0,1,R,
'   CELL,NAME,0,1,1,L,詳細

Namespace GrapeCity.Win.ElTabelle

    Public Class TemplateData

        Friend mintWidths() As Integer = {}
        Friend mlstHeaders As New List(Of String())
        Friend mlstCells As New List(Of TemplateCell)
        Friend mintRows As Integer

        ''' <summary>Reads a layout in the format above (the stream is left open).</summary>
        Public Sub New(ByVal stream As System.IO.Stream)
            Using reader As New System.IO.StreamReader(stream, System.Text.Encoding.UTF8, True, 1024, True)
                Dim strLine As String = reader.ReadLine()
                Do While strLine IsNot Nothing
                    Dim strF() As String = strLine.Split(","c)
                    Select Case strF(0).Trim()
                        Case ""
                        Case "WIDTHS"
                            ReDim mintWidths(strF.Length - 2)
                            For i As Integer = 1 To strF.Length - 1
                                mintWidths(i - 1) = CInt(strF(i))
                            Next
                        Case "HEADER"
                            Dim strCaption(strF.Length - 2) As String
                            Array.Copy(strF, 1, strCaption, 0, strCaption.Length)
                            mlstHeaders.Add(strCaption)
                        Case "CELL"
                            Dim objCell As New TemplateCell With {.Name = strF(1), .Row = CInt(strF(2)), .Col = CInt(strF(3)),
                                .Span = CInt(strF(4)), .RightAlign = (strF(5).Trim() = "R")}
                            If strF(6) <> "" Then objCell.Editor = New Editors.ButtonEditor With {.Text = strF(6)}
                            mlstCells.Add(objCell)
                            mintRows = Math.Max(mintRows, objCell.Row + 1)
                        Case Else
                            If Not strLine.StartsWith("#") Then Throw New FormatException("layout line not understood: " & strLine)
                    End Select
                    strLine = reader.ReadLine()
                Loop
            End Using
        End Sub

    End Class

    ''' <summary>One named cell of the template (position inside a record).</summary>
    Friend Class TemplateCell
        Public Name As String
        Public Row As Integer
        Public Col As Integer
        Public Span As Integer
        Public RightAlign As Boolean
        Public Editor As Editors.ButtonEditor
    End Class

End Namespace
