' Part of the stand-in for Word: a document read from RTF, its first table's rows of cells and the
' paragraphs after that table.
Public Class Document
    Friend ReadOnly Rows As New List(Of String())
    Friend ReadOnly Paragraphs As New List(Of String)
    Friend ReadOnly Word As Application

    Friend Sub New(word As Application, rtf As String)
        Me.Word = word
        Dim cells As New List(Of String), text = "", depth = 0, skipped = 0
        For Each token As Match In Regex.Matches(rtf, "\\'([0-9a-fA-F]{2})|\\([a-z]+)(-?\d+)? ?|\\(.)|([{}])|([^\\{}\r\n]+)")
            Dim control = token.Groups(2).Value
            If token.Value = "{" Then
                depth += 1
            ElseIf token.Value = "}" Then
                If depth = skipped Then skipped = 0
                depth -= 1
            ElseIf skipped > 0 Then
                ' Inside a group that holds no text of the document, such as the font table.
            ElseIf token.Groups(4).Value = "*" OrElse {"fonttbl", "colortbl", "stylesheet", "info"}.Contains(control) Then
                skipped = depth
            ElseIf token.Groups(1).Success Then
                text &= ChrW(Convert.ToInt32(token.Groups(1).Value, 16))
            ElseIf token.Groups(4).Success OrElse token.Groups(6).Success Then
                text &= token.Groups(4).Value & token.Groups(6).Value
            ElseIf control = "tab" Then
                text &= vbTab
            ElseIf control = "cell" Then
                cells.Add(text)
                text = ""
            ElseIf control = "row" AndAlso Paragraphs.Count = 0 Then
                Rows.Add(cells.ToArray())
                cells.Clear()
            ElseIf control = "par" Then
                If Rows.Count > 0 Then Paragraphs.Add(text)
                text = ""
            End If
        Next
        If text <> "" AndAlso Rows.Count > 0 Then Paragraphs.Add(text)
    End Sub

    ' Only the first table is read.
    Public Function Tables(Index As Integer) As Table
        Return New Table(Me)
    End Function

    ' The stand-in never writes the file, so what is kept is only dropped.
    Public Sub Close(SaveChanges As Boolean)
        Word.ActiveDocument = Nothing
    End Sub
End Class

Public Class Table
    Private ReadOnly Document As Document

    Friend Sub New(document As Document)
        Me.Document = document
    End Sub

    Public Function Cell(Row As Integer, Column As Integer) As Cell
        Return New Cell(Document, Row - 1, Column - 1)
    End Function
End Class

Public Class Cell
    Private ReadOnly Document As Document, Row As Integer, Column As Integer

    Friend Sub New(document As Document, row As Integer, column As Integer)
        Me.Document = document
        Me.Row = row
        Me.Column = column
    End Sub

    Public Sub [Select]()
        Document.Word.Selection.SelectCell(Document, Row, Column)
    End Sub
End Class
