' ===============================================================================
'  SETTINGS: a plain text file beside the exe, one "Name=Value" a line
' ===============================================================================
Partial Class Form1

    ''' <summary>
    ''' The file sits in the exe's own folder, so each copy of the program keeps its own settings;
    ''' the tests build the same path as IniFile and ProgramIniFile.
    ''' </summary>
    Private Function INI_FileName() As String
        Return IO.Path.Combine(Application.StartupPath, "Theremino_Helper_INI.txt")
    End Function

    Friend Sub Save_INI()
        ' WriteAllLines replaces the whole file on each save, so any line not in this list is
        ' lost. NumericValueInteger reads each field clamped to its range, so a field holding
        ' out-of-range text is saved as its nearest limit.
        IO.File.WriteAllLines(INI_FileName(), {
            "FormLeft=" & Me.Left,
            "FormTop=" & Me.Top,
            "SlotCursorX=" & txt_SlotCursorX.NumericValueInteger,
            "SlotCursorY=" & txt_SlotCursorY.NumericValueInteger,
            "SlotBarcode=" & txt_SlotBarcode.NumericValueInteger,
            "ShutDownEnable=" & MyButton_ShutDownEnable.Checked})
    End Sub

    ' A missing file, or a line that does not read, leaves the designer's values
    Friend Sub Load_INI()
        If Not IO.File.Exists(INI_FileName()) Then Return
        Dim n As Integer, b As Boolean
        For Each line As String In IO.File.ReadAllLines(INI_FileName())
            ' Splits at every "=", so a value that itself holds "=" gives more than two parts and
            ' the line is skipped.
            Dim kv() As String = line.Split("="c)
            If kv.Length <> 2 Then Continue For
            ' Integer lines and the boolean line are told apart by whether the value parses as an
            ' integer: "True" fails and falls to the ElseIf. An unknown name with an integer value
            ' matches no Case and is ignored.
            If Integer.TryParse(kv(1), n) Then
                Select Case kv(0)
                    Case "FormLeft" : Me.Left = n
                    Case "FormTop" : Me.Top = n
                    Case "SlotCursorX" : txt_SlotCursorX.NumericValueInteger = n
                    Case "SlotCursorY" : txt_SlotCursorY.NumericValueInteger = n
                    Case "SlotBarcode" : txt_SlotBarcode.NumericValueInteger = n
                End Select
            ElseIf kv(0) = "ShutDownEnable" AndAlso Boolean.TryParse(kv(1), b) Then
                MyButton_ShutDownEnable.Checked = b
            End If
        Next
        ' Runs after every line is applied, so a position saved off the current screens is pulled
        ' back in: FormLeft=-5000 and FormTop=-300 give 0,0 on the test screen.
        LimitFormPosition(Me)
    End Sub
End Class
