' Part of the stand-in for Word: the cursor, in a cell of the table or in a paragraph after it.
Public Class Selection
    Private Document As Document
    Private Row, Column As Integer
    ' Counted from the table's end; -1 while the cursor is in the table.
    Private Paragraph, Offset As Integer
    ' A whole cell is selected, and typing replaces its text.
    Private WholeCell As Boolean

    Friend Sub SelectCell(document As Document, row As Integer, column As Integer)
        Me.Document = document
        Me.Row = row
        Me.Column = column
        Paragraph = -1
        WholeCell = True
    End Sub

    ' Unit 12, the one Form1 uses, moves to the next cell; from the table's last cell it adds a row.
    Public Sub MoveRight(Unit As Integer)
        Dim rows = Document.Rows
        If Column + 1 < rows(Row).Length Then
            SelectCell(Document, Row, Column + 1)
            Return
        End If
        If Row + 1 = rows.Count Then rows.Add(New String(rows(Row).Length - 1) {})
        SelectCell(Document, Row + 1, 0)
    End Sub

    ' Unit 5, the one Form1 uses, moves by line: a table row, then the paragraphs after the table.
    Public Sub MoveDown(Unit As Integer, Count As Integer)
        Dim rows = Document.Rows.Count
        Dim line = Math.Min(If(Paragraph < 0, Row, rows + Paragraph) + Count, rows + Document.Paragraphs.Count - 1)
        If line < rows Then
            Row = line
        Else
            Paragraph = line - rows
            Offset = 0
        End If
    End Sub

    Public Sub TypeText(Text As String)
        If Paragraph >= 0 Then
            Document.Paragraphs(Paragraph) = Document.Paragraphs(Paragraph).Insert(Offset, Text)
            Offset += Text.Length
        Else
            Dim cells = Document.Rows(Row)
            cells(Column) = If(WholeCell, "", cells(Column)) & Text
            WholeCell = False
        End If
    End Sub

    ' Splits the paragraph at the cursor, which goes to the start of the second part.
    Public Sub TypeParagraph()
        Dim text = Document.Paragraphs(Paragraph)
        Document.Paragraphs(Paragraph) = text.Substring(0, Offset)
        Paragraph += 1
        Document.Paragraphs.Insert(Paragraph, text.Substring(Offset))
        Offset = 0
    End Sub
End Class
