''' <summary>
''' The tests start the built program under Mono and check that it keeps running, then drive Form1
''' in-process. Print fills the grid, clicks Button1 and answers the dialog from a timer, capturing
''' standard output, where the Word.Application class writes each print job. The OK case expects the
''' grid rows as tab-separated lines followed later by a "total: " line; the Cancel case expects no
''' output.
''' </summary>
Public Class Form1Tests
    ' The built program, started under Mono as the README starts it, stays up on its main window.
    <Fact>
    Public Sub StartsToTheMainWindow()
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppContext.BaseDirectory, "WindowsApplication120.exe") & """")
        start.UseShellExecute = False
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        Using program = Process.Start(start)
            Try
                ' WaitForExit returns False while the process is still running after five seconds,
                ' which is the passing case.
                Assert.False(program.WaitForExit(5000), "the program ended at once")
            Finally
                ' The process is killed whether or not the assertion failed, so no copy is left
                ' running.
                If Not program.HasExited Then program.Kill()
            End Try
        End Using
    End Sub

    <Fact>
    Public Sub OkPrintsTheGridIntoTheTemplatesTable()
        Dim printed = Print({({"apple", "3"}), ({"pear", ""}), ({"kiwi", "7"})}, True)
        ' An empty cell still gets its tab, so "pear" ends with one.
        Dim table = String.Join(Environment.NewLine, "Column1" & vbTab & "Column2", "apple" & vbTab & "3", "pear" & vbTab, "kiwi" & vbTab & "7")
        Assert.Contains(table, printed)
        Assert.True(printed.IndexOf("total: ") > printed.IndexOf(table) + table.Length, printed)
    End Sub

    <Fact>
    Public Sub CancelPrintsNothing()
        Assert.Equal("", Print({({"apple", "3"})}, False))
    End Sub

    ' Fills Form1's grid, clicks Button1 and answers the print dialog; returns what the printer put out.
    Private Function Print(rows As String()(), ok As Boolean) As String
        Dim printed As New StringWriter, console = System.Console.Out
        Using form As New WindowsApplication120.Form1, answer As New Timer With {.Interval = 500}
            form.Show()
            Dim grid = CType(form.Controls("DataGridView1"), DataGridView)
            For Each row In rows
                grid.Rows.Add(row)
            Next
            ' Each tick runs on the UI thread. Any open form other than Form1 is taken as the
            ' dialog, and the timer stops first so the dialog is answered only once.
            AddHandler answer.Tick, Sub()
                                        For Each dialog As Form In Application.OpenForms
                                            If dialog IsNot form Then
                                                answer.Stop()
                                                If ok Then dialog.AcceptButton.PerformClick() Else dialog.CancelButton.PerformClick()
                                                Exit For
                                            End If
                                        Next
                                    End Sub
            answer.Start()
            System.Console.SetOut(printed)
            Try
                CType(form.Controls("Button1"), Button).PerformClick()
            Finally
                ' Console.Out is restored even if the click throws.
                System.Console.SetOut(console)
            End Try
        End Using
        Return printed.ToString()
    End Function
End Class
