''' <summary>
''' Generates a test sample frame and passes it to Form1.DataUpdate. DebugStimulate emits &lt;TT0r,
''' then for each sample a colon and one field per channel: letters a to e, then i, each with a
''' four-digit counter, separated by |. A closing &gt; ends the frame. With 1 sample, 2 channels and
''' the counter at 0, the frame is &lt;TT0r:a0000|b0001&gt;.
''' </summary>
Module Module_Debug

    '----------------------------------------------------------
    '                   Debug function
    '----------------------------------------------------------
    Dim DbgTemp1 As Integer
    Dim DbgSet As Integer
    Public Dbg_Now As Date
    Public debugMode As Boolean
    Public WithEvents txtDbgDataSize As TextBox = My.Forms.Form1.txtDbgDataSize
    Public WithEvents txtDbgChannel As TextBox = My.Forms.Form1.txtDbgChannel

    Sub DebugStimulate()
        Dim temp As String

        DbgSet = 1

        temp = "<TT0r"
        For i As Integer = 0 To txtDbgDataSize.Text - 1
            temp = temp + ":"
            For m As Integer = 0 To txtDbgChannel.Text - 1

                Select Case m
                    Case 0
                        temp = temp & "a" & Format(DbgTemp1, "0000")
                    Case 1
                        temp = temp & "b" & Format(DbgTemp1, "0000")
                    Case 2
                        temp = temp & "c" & Format(DbgTemp1, "0000")
                    Case 3
                        temp = temp & "d" & Format(DbgTemp1, "0000")
                    Case 4
                        temp = temp & "e" & Format(DbgTemp1, "0000")
                    Case 5
                        temp = temp & "i" & Format(DbgTemp1, "0000")
                End Select
                If m < txtDbgChannel.Text - 1 Then
                    temp = temp & "|"
                End If
                DbgTemp1 = DbgTemp1 + 1
                ' The counter persists between calls and wraps from 1024 back to 0, so successive
                ' frames show a rising ramp.
                If DbgTemp1 >= 1025 Then
                    DbgTemp1 = 0
                End If
            Next
        Next

        temp = temp + ">"
        Form1.DataUpdate(temp)

    End Sub

End Module
