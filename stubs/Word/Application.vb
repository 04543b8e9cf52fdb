' A stand-in for Word, which is not on these machines. CreateObject("word.application") finds this class
' by its ProgId in the program's folder. It opens an RTF document's first table and the paragraphs after
' it, moves and types as Form1 asks, and prints the document as plain text on standard output, which
' stands for the printer.
<ProgId("Word.Application")>
Public Class Application
    Public Property ActivePrinter As String
    Public Property ActiveDocument As Document
    Public ReadOnly Property Documents As New Documents(Me)
    Public ReadOnly Property Selection As New Selection

    ' A job printed in the background waits here until the caller's message loop runs again.
    Private Pending As String = ""

    ' Prints the printer's name, then each table row with its cells separated by tabs, then the paragraphs.
    ' With Background set, PrintOut returns at once and the job prints once the caller's message loop runs
    ' again, unless Quit has cancelled it by then, as Word does. Of the other arguments, none changes what
    ' a plain-text printer puts out.
    Public Sub PrintOut(FileName As String, Range As Integer, Item As Integer, Copies As Integer, Pages As String,
                        PageType As Integer, ManualDuplexPrint As Boolean, Collate As Boolean, Background As Boolean,
                        PrintToFile As Boolean, PrintZoomColumn As Integer, PrintZoomRow As Integer,
                        PrintZoomPaperWidth As Integer, PrintZoomPaperHeight As Integer)
        Dim job As New StringWriter
        For copy = 1 To Copies
            job.WriteLine(ActivePrinter)
            For Each row In ActiveDocument.Rows
                job.WriteLine(String.Join(vbTab, row))
            Next
            For Each paragraph In ActiveDocument.Paragraphs
                job.WriteLine(paragraph)
            Next
        Next
        If Not Background Then
            Console.Write(job)
            Return
        End If
        Pending &= job.ToString()
        SynchronizationContext.Current.Post(Sub()
                                                Console.Write(Pending)
                                                Pending = ""
                                            End Sub, Nothing)
    End Sub

    ' Word's process would end here, cancelling a background job that has not printed yet.
    Public Sub Quit()
        Pending = ""
    End Sub
End Class

Public Class Documents
    Private ReadOnly Word As Application

    Friend Sub New(word As Application)
        Me.Word = word
    End Sub

    Public Function Open(Filename As String) As Document
        Word.ActiveDocument = New Document(Word, File.ReadAllText(Filename))
        Return Word.ActiveDocument
    End Function
End Class
