Imports System.IO

Public Class Form1
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        '//获得系统打印机/////
        If (PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then
        Else
            ''''''///////////WORD处理过程//////////////
            Dim newfilename As String
            newfilename = System.IO.Path.GetTempFileName & ".doc"
            File.Copy(Application.StartupPath & "\rpt.doc", newfilename)
            Dim j As Integer
            Dim cellUnit As Integer
            Dim lineUnit As Integer
            Dim my_word
            my_word = CreateObject("word.application")
            my_word.Documents.Open(Filename:=newfilename)
            cellUnit = 12 '/设置第一列所要移动的宽度
            lineUnit = 5 '/设置以后移动的行数
            my_word.ActiveDocument.Tables(1).Cell(1, 1).Select()
            '///////table from selectcell
            my_word.Selection.MoveRight(Unit:=cellUnit)
            ' The first two cell moves step past both cells of row 1, so typing starts in row 2, column 1.
            my_word.Selection.MoveRight(Unit:=cellUnit)
            '///////table from selectcell
            For j = 0 To DataGridView1.RowCount - 1
                '///////changerowdesc
                my_word.Selection.TypeText(DataGridView1.Rows(j).Cells(0).Value & "")
                my_word.Selection.MoveRight(Unit:=cellUnit)
                my_word.Selection.TypeText(DataGridView1.Rows(j).Cells(1).Value & "")
                ' Moving right from the table's last cell makes Word add a row, so any number of
                ' grid rows fits.
                my_word.Selection.MoveRight(Unit:=cellUnit)
            Next
            ' Moving down a line leaves the table before the total is typed.
            my_word.Selection.MoveDown(Unit:=lineUnit, Count:=1)
            my_word.Selection.TypeParagraph()
            my_word.Selection.TypeText(Text:="total: ")
            my_word.Selection.TypeParagraph()
            ''///选择确定的打印机
            my_word.ActivePrinter = PrintDialog1.PrinterSettings.PrinterName ''获取打印机的名字
            my_word.PrintOut(FileName:="", Range:=0, Item:=0, Copies:=1, Pages:="", PageType:=0, ManualDuplexPrint:=False, Collate:=True, Background:=False, PrintToFile:=False, PrintZoomColumn:=0, PrintZoomRow:=0, PrintZoomPaperWidth:=0, PrintZoomPaperHeight:=0) ''不要选择保存文件到本地
            ' Changes are discarded, quit ends the Word instance created above, and the copy and the empty
            ' file that GetTempFileName made are deleted.
            my_word.ActiveDocument.Close(savechanges:=False)
            my_word.quit()
            File.Delete(newfilename)
            File.Delete(Path.ChangeExtension(newfilename, Nothing))
        End If

    End Sub
End Class
