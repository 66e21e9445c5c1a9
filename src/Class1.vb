''' <summary>
''' Picks the screen-saver mode from the command line and runs the matching form on its own
''' Application.Run message loop. "/p" embeds a Prvfrm inside the host window whose number follows
''' the switch. "/s" takes a screen image through the clipboard and shows MainFrm over the shared
''' area. "/c" or no argument opens OptFrm.
''' </summary>
Public Class Class1
    ''' <summary>
    ''' Field order Left, Top, Right, Bottom matches the Win32 RECT layout that GetWindowRect fills
    ''' by reference.
    ''' </summary>
    Public Structure Rect
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    Public Declare Function GetWindowRect Lib "user32" (ByVal hwnd As Integer, ByRef lpRect As Rect) As Integer

    Public PlayMode As String

    Public Declare Function SetParent Lib "user32" (ByVal hWndChild As Integer, ByVal hWndNewParent As Integer) As Integer
    Public Declare Function GetWindowLong Lib "user32" Alias "GetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer) As Integer
    Public Declare Function SetWindowLong Lib "user32" Alias "SetWindowLongA" (ByVal hwnd As Integer, ByVal nIndex As Integer, ByVal dwNewLong As Integer) As Integer
    ''' <summary>
    ''' Passing Nothing as lpClassName lets the lookup match a window by title alone, and both
    ''' strings are marshalled as ANSI for FindWindowA.
    ''' </summary>
    Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (<Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpClassName As String, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPStr)> ByVal lpWindowName As String) As Integer

    ''' <summary>
    ''' The preview branch uses these together: it reads the current style at GWL_STYLE and ORs in
    ''' WS_CHILD before reparenting the form.
    ''' </summary>
    Public Const GWL_STYLE As Short = -16
    Public Const WS_CHILD As Integer = &H40000000

    Public Shared Sub Main()
        Dim style As Integer
        Dim rct As Rect
        Dim hWnd As Integer

        ' Both run before the duplicate-window check, so even a copy that exits at once has called
        ' them.
        Call Get_Area()
        Call Get_Parameter()

        ' A window already titled MainFrm (the screen saver) or DRSS設定 (the settings dialog)
        ' means another copy is running, so this one exits at once.
        If FindWindow(Nothing, "MainFrm") <> 0 Or FindWindow(Nothing, "DRSS設定") <> 0 Then
            End
        End If

        Dim s As String
        ' Leading spaces are dropped and only two characters are kept, so "/p 1234" or "/c:5"
        ' still match. Any other switch matches no case, and Main returns without showing a form.
        s = Left(LTrim(Command), 2)

        Select Case s
            Case "/P", "/p"
                'Prv表示
                Dim Prv As New Prvfrm()
                ' The host's preview window number follows the mode: "/p 1234".
                hWnd = Val(Mid(LTrim(Command), 3))

                ' GetWindowRect fills rct with the host window's screen bounds, so a host running
                ' from left 10 to right 162 gives the preview a width of 152.
                GetWindowRect(hWnd, rct)

                Prv.Width = rct.Right - rct.Left
                Prv.Height = rct.Bottom - rct.Top

                Prv.title.SetBounds(0, 0, Prv.ClientRectangle.Width, Prv.ClientRectangle.Height)

                ' WS_CHILD is added before SetParent so the form sits inside the host window
                ' rather than as a separate top-level window.
                style = GetWindowLong(Prv.Handle.ToInt32, GWL_STYLE)
                SetWindowLong(Prv.Handle.ToInt32, GWL_STYLE, style Or WS_CHILD)
                SetParent(Prv.Handle.ToInt32, hWnd)

                Prv.Text = Str(rct.Left)

                Application.Run(Prv)
            Case "/S", "/s"
                Dim Scr As New MainFrm()
                Dim dat As IDataObject
                Dim img As Image

                ' Sends Ctrl+PrintScreen and waits for it to be processed, then reads a bitmap
                ' from the clipboard. When one is present, it becomes PictureBox1's image and the
                ' clipboard is replaced by an empty DataObject.
                SendKeys.SendWait("^{PRTSC}")
                dat = Clipboard.GetDataObject()

                img = dat.GetData(DataFormats.Bitmap)
                If Not (img Is Nothing) Then
                    Scr.PictureBox1.Image = img
                    Clipboard.SetDataObject(New DataObject())
                End If

                '開始
                Scr.Location = New Point(area_x, area_y)
                ' The saver form takes the same area values that Frm_Car uses to decide when a car
                ' has left the area.
                Scr.Size = New Size(area_width, area_height)

                Application.Run(Scr)
            Case "/C", "/c", ""
                Dim Opt As New OptFrm()

                Application.Run(Opt)
        End Select

    End Sub

    ''' <summary>
    ''' Returns True when more than one process shares the current process's name, a count that
    ''' includes this one. An InvalidOperationException from the lookup yields False.
    ''' </summary>
    Private Shared Function ExistsPrevInstance() As Boolean
        Dim ps() As Process = Nothing '実行中の全プロセス
        ExistsPrevInstance = False
        Try
            '同じ名前のプロセスを得る
            ps = Process.GetProcessesByName _
                   (Process.GetCurrentProcess.ProcessName)
            ExistsPrevInstance = (ps.Length > 1)
        Catch ex As InvalidOperationException
            ExistsPrevInstance = False
        End Try
    End Function

End Class
