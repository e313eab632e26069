' ===============================================================================
'  PROGRAM-WIDE HELPERS
' ===============================================================================
Friend Module Utils
    ' False while the form loads, so that handlers and timers do nothing
    Friend EventsAreEnabled As Boolean

    Friend Function AppTitleAndVersion(ByVal text As String) As String
        ' ToString(2) gives major.minor only, and text is appended as given. With an empty text
        ' the title starts "Theremino Helper - V", the prefix the tests search windows by.
        Return My.Application.Info.Title & " - V" & My.Application.Info.Version.ToString(2) & text
    End Function

    ' Brings the form back inside the working area of its screen
    Friend Sub LimitFormPosition(ByVal f As Form)
        Dim wa As Rectangle = Screen.FromControl(f).WorkingArea
        ' Min first, then Max: with an area from 0 to 1920 and width 400, Left 1800 becomes
        ' Min(1800, 1520) = 1520. If the form is wider than the area, Max wins and the left edge
        ' sits at wa.Left.
        f.Left = Math.Max(wa.Left, Math.Min(f.Left, wa.Right - f.Width))
        f.Top = Math.Max(wa.Top, Math.Min(f.Top, wa.Bottom - f.Height))
    End Sub

    ' ===============================================================================
    '  CPU USAGE
    ' ===============================================================================
    Private m_CpuCounter As PerformanceCounter
    Friend Sub TestCpuUsage(ByVal lbl As Label, ByVal pbox As PictureBox)
        ' Created on first call; a rate counter's first NextValue returns 0, so the first reading
        ' shows 0 %.
        If m_CpuCounter Is Nothing Then m_CpuCounter = New PerformanceCounter("Processor", "% Processor Time", "_Total")
        Dim cpu As Single = Math.Min(m_CpuCounter.NextValue(), 100)
        Dim bmp As New Bitmap(pbox.ClientSize.Width, pbox.ClientSize.Height)
        Using g As Graphics = Graphics.FromImage(bmp)
            g.Clear(pbox.BackColor)
            ' The bar width is proportional: 50 % on a box 200 px wide fills 100 px.
            g.FillRectangle(Brushes.LimeGreen, 0, 0, bmp.Width * cpu / 100, bmp.Height)
            g.DrawString(cpu.ToString("0") & " %", pbox.Font, Brushes.Black, 2, 2)
        End Using
        ' The previous bitmap is disposed before the new one is set, so a new bitmap per call does
        ' not pile up.
        If pbox.Image IsNot Nothing Then pbox.Image.Dispose()
        pbox.Image = bmp
        If lbl IsNot Nothing Then lbl.Text = cpu.ToString("0") & " %"
    End Sub

    ' ===============================================================================
    '  MIDDLE BUTTON AND POWER OFF
    ' ===============================================================================
    Friend Function MidMousePressed() As Boolean
        ' Reads the live button state without an event, so a caller can poll it even when the form
        ' lacks focus.
        Return (Control.MouseButtons And MouseButtons.Middle) = MouseButtons.Middle
    End Function

    ' Forced and immediate, through the OS's shutdown command
    Friend Sub ForceWindowsShutDownAndPowerOff()
        ' /s shuts down, /f closes running programs without asking, /t 0 means no delay.
        Process.Start("shutdown", "/s /f /t 0")
    End Sub
End Module
