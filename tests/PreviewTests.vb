Imports System.Text.RegularExpressions

''' <summary>The preview (DRSS.exe /p window): the preview form drawn inside the host's window.</summary>
<TestFixture> Public Class PreviewTests
    <Test> Public Sub ThePreviewFillsTheHostsWindow()
        Using host As New Form()
            host.Show()
            Pump(300)
            Dim window As String = host.Handle.ToInt32().ToString()
            Using drss As Process = StartDrss("/p " & window)
                Dim tree As String = ""
                For i As Integer = 1 To 50
                    Pump(200)
                    Dim info As New ProcessStartInfo("xwininfo", "-children -stats -id " & window)
                    info.UseShellExecute = False
                    info.RedirectStandardOutput = True
                    Using xwininfo As Process = Process.Start(info)
                        tree = xwininfo.StandardOutput.ReadToEnd()
                        xwininfo.WaitForExit()
                    End Using
                    If tree.Contains("1 child") Then Exit For
                Next
                drss.Kill()
                ' The child's geometry is the host window's own width and height, at its corner.
                Dim size As String = Regex.Match(tree, "Width: (\d+)").Groups(1).Value & "x" & Regex.Match(tree, "Height: (\d+)").Groups(1).Value
                StringAssert.IsMatch("(?m)^\s+0x[0-9a-f]+ "".*"": \(.*\)\s+" & size & "\+0\+0", tree)
            End Using
        End Using
    End Sub
End Class
