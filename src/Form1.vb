' Runs a single-instance helper window that publishes the mouse position and barcode-reader input
' into numbered slots and handles closing the program, other processes and Windows. Slot numbers
' come from settings textboxes into three fields, where a negative value turns that output off. A
' fast timer samples the cursor and the barcode textbox on each tick. A 1 Hz timer samples CPU use
' and the middle mouse button. EventsAreEnabled keeps all handlers idle until loading finishes,
' and CloseProgram is the shared exit path: it stops the timers, saves settings, marks the slots
' as sleeping and ends the process.
Option Explicit On
Imports System.Threading
Imports System.Windows.Forms
Imports System.Drawing

Friend Class Form1
    Inherits System.Windows.Forms.Form

    ' ===============================================================================
    '  AVOID DOING MULTIPLE COPIES OF THE APP
    ' ===============================================================================
    Private m As New Mutex(False, "ThereminoHelperMutex")
    ''' <summary>
    ''' The first instance takes the named mutex without waiting, so any later instance fails
    ''' WaitOne(0) and reports that one is already running.
    ''' </summary>
    Private Function AlreadyRunning() As Boolean
        If m.WaitOne(0, False) = False Then Return True
        Return False
    End Function

    ''' <summary>
    ''' Slot numbers read by Set_Props; a value below zero turns off that output in the timer and in
    ''' CloseProgram.
    ''' </summary>
    Private Slot_CursorX As Integer
    Private Slot_CursorY As Integer
    Private Slot_BarCode As Integer

    ' ===============================================================================
    '  FORM
    ' ===============================================================================
    Private Sub Form_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' End quits the second instance at once, before any settings are loaded or saved.
        If AlreadyRunning() Then End

        ' Load_INI fills the settings textboxes, and their TextChanged handlers would otherwise
        ' call Set_Props halfway through loading, so Set_Props is called once afterwards instead.
        EventsAreEnabled = False

        ' --- init ----------------------------------------
        ToolTips_Init()
        Label_Code.Text = ""

        ' --- Load settings -------------------------------
        Load_INI()
        Set_Props()

        ' --- init timers ---------------------------------
        Timer_60Hz.Interval = 15
        ' An interval of 15 ms gives roughly 66 ticks per second, despite the timer's name.
        Timer_60Hz.Enabled = True
        Timer_1Hz.Interval = 1000
        Timer_1Hz.Enabled = True


        ' --- init form -----------------------------------
        Me.Text = AppTitleAndVersion("")
        EventsAreEnabled = True
        '
        txt_BarCode.Focus()
        Me.Refresh()
        Me.Opacity = 1

    End Sub

    Private Sub Form_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        CloseProgram()
    End Sub
    ''' <summary>
    ''' Writing NAN_Sleep marks each enabled slot as idle instead of leaving its last value there.
    ''' End then terminates the process, so nothing after a call to this routine runs.
    ''' </summary>
    Private Sub CloseProgram()
        Timer_60Hz.Stop()
        Timer_1Hz.Stop()
        Save_INI()

        If Slot_CursorX >= 0 Then Slots.WriteSlot(Slot_CursorX, NAN_Sleep)
        If Slot_CursorY >= 0 Then Slots.WriteSlot(Slot_CursorY, NAN_Sleep)
        If Slot_BarCode >= 0 Then Slots.WriteSlot(Slot_BarCode, NAN_Sleep)
        End
    End Sub

    Private Sub Form_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.LocationChanged
        If EventsAreEnabled = False Then Exit Sub
        LimitFormPosition(Me)

    End Sub

    ' ===============================================================================
    '  TIMER 60Hz
    ' ===============================================================================
    Private Sub Timer_60Hz_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_60Hz.Tick
        If EventsAreEnabled = False Then Exit Sub

        ' --- send cursor position info -------------------
        If Slot_CursorX >= 0 Then Slots.WriteSlot(Slot_CursorX, 1000 * System.Windows.Forms.Cursor.Position.X \ System.Windows.Forms.Screen.PrimaryScreen.Bounds.Width)
        If Slot_CursorY >= 0 Then Slots.WriteSlot(Slot_CursorY, 1000 - 1000 * System.Windows.Forms.Cursor.Position.Y \ System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height)


        ' --- test barcode reader vars and send -----------
        If Slot_BarCode >= 0 Then
            Dim V As String = txt_BarCode.Text
            ' Nothing is processed until the reader ends its code with a line feed. Any finished
            ' line longer than 16 characters is discarded, but the box is still cleared.
            If V.EndsWith(vbLf) Then
                If V.Length <= 16 Then
                    Dim Code1 As String = ""
                    Dim Code2 As String = ""
                    ' Val takes the leading numeric part of each piece. For example,
                    ' "1234567890123" followed by CR LF is 15 characters: the first 7 characters
                    ' give 1234567 in slot n, and Mid from position 8 gives 890123 in slot n+1. A
                    ' 7-character code plus CR LF is only 9 characters long, so nothing is written
                    ' to slot n+1 for it.
                    Code1 = Strings.Left(V, 7)
                    Slots.WriteSlot(Slot_BarCode, Val(Code1))
                    If V.Length > 9 Then
                        Code2 = Mid(V, 8)
                        Slots.WriteSlot(Slot_BarCode + 1, Val(Code2))
                    End If
                    Label_Code.Text = Code1 & " " & Code2
                End If
                txt_BarCode.Text = ""
            End If
        End If

    End Sub

    ' ===============================================================================
    '  TIMER 1Hz
    ' ===============================================================================
    Private Sub Timer_1Hz_Tick(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles Timer_1Hz.Tick
        If EventsAreEnabled = False Then Exit Sub

        ' --- CPU use -------------------------------------
        TestCpuUsage(Nothing, PictureBox1)
        TestShutDown()
    End Sub
    ''' <summary>
    ''' This routine is polled once per second. With shutdown enabled, the first tick that sees the
    ''' middle button down only turns the box red. If the button is still down on the next tick, the
    ''' box is already red, so Windows is shut down. Holding the button therefore takes at least two
    ''' consecutive ticks. Releasing the button restores the color. With shutdown disabled, one
    ''' press closes every matching program, including this one.
    ''' </summary>
    Private Sub TestShutDown()
        If MidMousePressed() Then
            If MyButton_ShutDownEnable.Checked Then
                If GroupBox_ShutDown.BackColor = Color.Red Then
                    Beep()
                    ForceWindowsShutDownAndPowerOff()
                    CloseProgram()
                End If
            Else
                CloseAllThereminiPrograms()
            End If
            GroupBox_ShutDown.BackColor = System.Drawing.Color.Red
        Else
            If GroupBox_ShutDown.BackColor = Color.Red Then
                GroupBox_ShutDown.BackColor = System.Drawing.Color.LightGoldenrodYellow
            End If
        End If
    End Sub

    ' ===============================================================================
    '  SETTINGS
    ' ===============================================================================
    Private Sub txt_SlotCursorX_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_SlotCursorX.TextChanged
        If EventsAreEnabled = False Then Exit Sub
        Set_Props()
    End Sub
    Private Sub txt_SlotCursorY_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_SlotCursorY.TextChanged
        If EventsAreEnabled = False Then Exit Sub
        Set_Props()
    End Sub
    Private Sub txt_SlotBarcode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt_SlotBarcode.TextChanged
        If EventsAreEnabled = False Then Exit Sub
        Set_Props()
    End Sub

    ''' <summary>
    ''' Copies the numeric values of the three slot textboxes into the slot fields. The handlers
    ''' above call it on every edit, so the timers use new slot numbers straight away. Saving waits
    ''' until a box loses focus.
    ''' </summary>
    Private Sub Set_Props()
        Slot_CursorX = txt_SlotCursorX.NumericValueInteger
        Slot_CursorY = txt_SlotCursorY.NumericValueInteger
        Slot_BarCode = txt_SlotBarcode.NumericValueInteger
    End Sub



    Private Sub Properties_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_SlotCursorX.LostFocus, txt_SlotCursorY.LostFocus, txt_SlotBarcode.LostFocus
        Save_INI()
    End Sub

    ' ===============================================================================
    '  BOTTONE CLOSE ALL
    ' ===============================================================================
    Private Sub btn_CloseAll_ClickButtonArea(ByVal Sender As System.Object, ByVal e As System.EventArgs) Handles btn_CloseAll.ClickButtonArea
        CloseAllThereminiPrograms()
    End Sub
    ''' <summary>
    ''' The first pass asks each matching process, other than this one, to close its main window.
    ''' Close only releases the Process object. The second pass enumerates the processes again,
    ''' waits up to one second for each match and kills any that is still running. Several slow
    ''' programs therefore add up to one second each.
    ''' </summary>
    Private Sub CloseAllThereminiPrograms()
        ' --- close all theremino apps --------------------
        Dim Processes() As Process
        Processes = Process.GetProcesses
        For i = 0 To Processes.Length - 1
            ' A process that ends during the scan has no name left to read, so it is skipped.
            Try
                If Processes(i).ProcessName.StartsWith("Theremino_", StringComparison.OrdinalIgnoreCase) Then
                    If Processes(i).Id <> Process.GetCurrentProcess.Id Then
                        Processes(i).CloseMainWindow()
                        Processes(i).Close()
                    End If
                End If
            Catch ex As InvalidOperationException
            End Try
        Next
        ' --- if not closed with CloseMainWindow(), kill it --------
        Processes = Process.GetProcesses
        For i = 0 To Processes.Length - 1
            ' A process that exits between enumeration and this check makes reading its name
            ' throw, so it is skipped.
            Try
                If Processes(i).ProcessName.StartsWith("Theremino_", StringComparison.OrdinalIgnoreCase) Then
                    If Processes(i).Id <> Process.GetCurrentProcess.Id Then
                        If Processes(i).WaitForExit(1000) = False Then
                            Try : Processes(i).Kill() : Catch ex As Exception : End Try
                        End If
                    End If
                End If
            Catch ex As InvalidOperationException
            End Try
        Next
        ' Closes this instance last, through the same exit path used when the form closes.
        CloseProgram()
    End Sub

    ' ===============================================================================
    '  TOOLTIPS
    ' ===============================================================================
    Private ttp1 As ToolTip
    Private Sub ToolTips_Init()
        ttp1 = New System.Windows.Forms.ToolTip
        ttp1.ShowAlways = True
        ttp1.UseAnimation = True
        ttp1.UseFading = True
        ttp1.IsBalloon = True
        ' Keeps each balloon visible for about 32.7 seconds, with half-second delays before it
        ' shows and reshows.
        ttp1.AutoPopDelay = 32700
        ttp1.InitialDelay = 500
        ttp1.ReshowDelay = 500
        ttp1.SetToolTip(Me.txt_BarCode, "Input from Barcode Reader" & vbCr & "-------------------------------------" & vbCr & "The blinking cursor must be here")
        ttp1.SetToolTip(Me.txt_SlotBarcode, "Barcode Output Slot" & vbCr & "-------------------------------------" & vbCr & "The code can be up to 14 chars + CL + LF" & vbCr & "The code is divided in two parts:" & vbCr & "First 7 chars are sent to Output Slot ""n""" & vbCr & "If there are remaining chars then" & vbCr & "they are sent to the Output Slot ""n+1""")
    End Sub

    Private Sub controls_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt_BarCode.MouseEnter, txt_SlotBarcode.MouseEnter
        ' Switching the tooltip off and back on resets it each time the pointer enters one of
        ' these controls, so the balloon can appear again.
        ttp1.Active = False
        ttp1.Active = True
    End Sub
End Class
