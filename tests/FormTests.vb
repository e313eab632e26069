' What the program does, on Form1 shown in this process
Public Class FormTests

    <Fact>
    Sub Start_ShowsTitleWithVersionAndTheFourGroups()
        ' Every form runs on the single STA worker, where the single-copy mutex was taken.
        OnUiThread(Sub()
                       Dim f As Form1 = ShowForm()
                       Assert.Equal("Theremino Helper - V" & GetType(Form1).Assembly.GetName().Version.ToString(2), f.Text)
                       Dim groups = f.Controls.OfType(Of GroupBox).Select(Function(g) g.Text)
                       ' Controls lists the groups in the reverse of the order checked here, so
                       ' the list is reversed before comparing.
                       Assert.Equal({"Shut down", "CPU Usage", "Cursor slots", "Barcode reader"}, groups.Reverse())
                       Assert.True(f.Visible)
                   End Sub)
    End Sub

    <Fact>
    Sub CursorSlots_GetTheCursorPositionScaledTo1000()
        OnUiThread(Sub()
                       Dim f As Form1 = ShowForm()
                       f.txt_SlotCursorX.Text = "5"
                       f.txt_SlotCursorY.Text = "6"
                       ' After pumping 200 ms, the expected values are read back from
                       ' Cursor.Position, since the system may clamp the move. X scales to 0..1000
                       ' across the width and Y is inverted. At 320,270 on 1280 by 1024 that gives
                       ' 1000 * 320 \ 1280 = 250 and 1000 - 270000 \ 1024 = 737.
                       Cursor.Position = New Point(320, 270)
                       Pump(200)
                       Dim s As Rectangle = Screen.PrimaryScreen.Bounds
                       Assert.Equal(CSng(1000 * Cursor.Position.X \ s.Width), ReadSlot(5))
                       Assert.Equal(CSng(1000 - 1000 * Cursor.Position.Y \ s.Height), ReadSlot(6))
                   End Sub)
    End Sub

    <Fact>
    Sub Barcode_SplitsTheCodeIntoTwoSlots_DropsLongCodes_AndIsOffAtMinusOne()
        OnUiThread(Sub()
                       Dim f As Form1 = ShowForm()
                       f.txt_SlotBarcode.Text = "10"
                       Dim Scan = Sub(code As String)
                                      ' Both slots are preset to -5, so a slot the form leaves
                                      ' alone still reads -5.
                                      Slots.WriteSlot(10, -5)
                                      Slots.WriteSlot(11, -5)
                                      ' The trailing CR LF ends the code, as a scanner's Enter
                                      ' would.
                                      f.txt_BarCode.Text = code & vbCrLf
                                      Pump(100)
                                  End Sub
                       ' Ten digits split 7 + 3 into 1234567 and 890; each part is below 2^24, so
                       ' a Single holds it exactly.
                       Scan("1234567890")
                       Assert.Equal({1234567.0!, 890.0!}, {ReadSlot(10), ReadSlot(11)})
                       Assert.StartsWith("1234567 890", f.Label_Code.Text)
                       Assert.Equal("", f.txt_BarCode.Text)
                       ' Seven digits fill only the first slot; the second keeps -5.
                       Scan("7654321")
                       Assert.Equal({7654321.0!, -5.0!}, {ReadSlot(10), ReadSlot(11)})
                       ' Fifteen digits are dropped: neither slot is written, yet the field is
                       ' still cleared.
                       Scan("123456789012345")
                       Assert.Equal({-5.0!, -5.0!}, {ReadSlot(10), ReadSlot(11)})
                       Assert.Equal("", f.txt_BarCode.Text)
                       ' Slot -1 switches the reader off: nothing is written.
                       f.txt_SlotBarcode.Text = "-1"
                       Scan("1234567")
                       Assert.Equal(-5.0!, ReadSlot(10))
                   End Sub)
    End Sub

    <Fact>
    Sub SlotFields_LetInOnlyNumbersInRange_AndStepWithTheArrows()
        OnUiThread(Sub()
                       Dim f As Form1 = ShowForm()
                       Dim field As MyTextBox = f.txt_SlotCursorX
                       Run("xdotool", "mousemove " & ScreenCenter(field) & " click --repeat 2 1")
                       Pump(200)
                       field.SelectAll()
                       ' OnKeyPress discards the "x", leaving "42".
                       Run("xdotool", "type 4x2")
                       Pump(200)
                       Assert.Equal("42", field.Text)
                       Run("xdotool", "key Up Up Down Up")
                       Pump(200)
                       Assert.Equal(44, field.NumericValueInteger)
                       ' Out-of-range text is clamped on assignment, showing this field's range is
                       ' -1 to 999.
                       field.Text = "5000"
                       Assert.Equal("999", field.Text)
                       field.Text = "-7"
                       Assert.Equal(-1, field.NumericValueInteger)
                   End Sub)
    End Sub

    <Fact>
    Sub Settings_SavedOnLeavingTheBarcodeSlotField_AreReadBack_AndAMissingFileLeavesTheDefaults()
        OnUiThread(Sub()
                       Dim f As Form1 = ShowForm()
                       ' With no file, the designer defaults stay: every slot is -1 and Enable is
                       ' off.
                       Assert.Equal({-1, -1, -1}, {f.txt_SlotCursorX.NumericValueInteger, f.txt_SlotCursorY.NumericValueInteger, f.txt_SlotBarcode.NumericValueInteger})
                       Assert.False(f.MyButton_ShutDownEnable.Checked)
                       f.txt_SlotBarcode.Focus()
                       f.txt_SlotCursorX.Text = "3"
                       f.txt_SlotCursorY.Text = "4"
                       f.txt_SlotBarcode.Text = "10"
                       f.MyButton_ShutDownEnable.Checked = True
                       f.Location = New Point(100, 200)
                       ' Moving focus away from the barcode slot field triggers the save, after
                       ' the location was set.
                       f.txt_SlotCursorX.Focus()
                       ' The extra line "SlotCursorX=x" fails to parse and is skipped, so the
                       ' saved 3 stands.
                       Dim g As Form1 = ShowForm(File.ReadAllText(IniFile) & vbLf & "SlotCursorX=x")
                       Assert.Equal({3, 4, 10}, {g.txt_SlotCursorX.NumericValueInteger, g.txt_SlotCursorY.NumericValueInteger, g.txt_SlotBarcode.NumericValueInteger})
                       Assert.True(g.MyButton_ShutDownEnable.Checked)
                       Assert.Equal(New Point(100, 200), g.Location)
                       Assert.Equal(New Point(0, 0), ShowForm("FormLeft=-5000" & vbLf & "FormTop=-300").Location)
                   End Sub)
        ' Deletes the file the save wrote, once the forms are done.
        File.Delete(IniFile)
    End Sub

    <Fact>
    Sub CpuUsage_IsDrawnEverySecond()
        OnUiThread(Sub()
                       Dim f As Form1 = ShowForm()
                       ' No image right after showing; one appears only after the once-a-second
                       ' update has run.
                       Assert.Null(f.PictureBox1.Image)
                       Pump(1100)
                       Assert.NotNull(f.PictureBox1.Image)
                   End Sub)
    End Sub

    <Fact>
    Sub Buttons_EnableTogglesOnEachClick_AndRaisesClickButtonArea()
        OnUiThread(Sub()
                       Dim f As Form1 = ShowForm()
                       Dim raised As Integer = 0
                       AddHandler f.MyButton_ShutDownEnable.ClickButtonArea, Sub() raised += 1
                       ' Two real clicks turn it on, then off, raising ClickButtonArea once each.
                       Run("xdotool", "mousemove " & ScreenCenter(f.MyButton_ShutDownEnable) & " click 1")
                       Pump(200)
                       Assert.True(f.MyButton_ShutDownEnable.Checked)
                       Run("xdotool", "click 1")
                       Pump(200)
                       Assert.False(f.MyButton_ShutDownEnable.Checked)
                       Assert.Equal(2, raised)
                   End Sub)
    End Sub

    <Fact>
    Sub MiddleButton_ReleasedBeforeTheSecondTick_GivesTheShutDownGroupItsColourBack()
        OnUiThread(Sub()
                       Dim f As Form1 = ShowForm("ShutDownEnable=True")
                       Run("xdotool", "mousemove " & ScreenCenter(f) & " mousedown 2")
                       Dim sw As Stopwatch = Stopwatch.StartNew()
                       ' The group turns red while the middle button is held; polled for up to 2
                       ' s.
                       Do Until f.GroupBox_ShutDown.BackColor = Color.Red OrElse sw.ElapsedMilliseconds > 2000
                           Pump(20)
                       Loop
                       ' Released before the second tick: the group is still red, then returns to
                       ' LightGoldenrodYellow, and nothing powers off.
                       Run("xdotool", "mouseup 2")
                       Assert.Equal(Color.Red, f.GroupBox_ShutDown.BackColor)
                       Pump(1100)
                       Assert.Equal(Color.LightGoldenrodYellow, f.GroupBox_ShutDown.BackColor)
                   End Sub)
    End Sub

    <Fact>
    Sub Tooltip_ShowsWhenTheMouseEntersTheBarcodeSlotField()
        OnUiThread(Sub()
                       Dim f As Form1 = ShowForm()
                       Run("xdotool", "mousemove " & ScreenCenter(f.txt_SlotBarcode))
                       Pump(1500)
                       ' Samples a pixel 30, 40 below and right of the pointer, where the tooltip
                       ' appears with the Info background.
                       Dim below As Point = Cursor.Position + New Size(30, 40)
                       Using shot As New Bitmap(1, 1)
                           Using g As Graphics = Graphics.FromImage(shot)
                               g.CopyFromScreen(below, Point.Empty, shot.Size)
                           End Using
                           Assert.Equal(SystemColors.Info.ToArgb(), shot.GetPixel(0, 0).ToArgb())
                       End Using
                   End Sub)
    End Sub
End Class
