' SmartDAQ's modules work on its default Form1, so all its tests share that one, shown once and
' never closed (closing it ends the process).
Public Module SmartDaqForm
    Public Function Shown() As Global.SmartDAQ.Form1
        Dim form As Global.SmartDAQ.Form1 = SmartDAQ.My.MyProject.Forms.Form1
        If Not form.Visible Then
            form.Show()
            BoardPty.Pump()
        End If
        Return form
    End Function
End Module
