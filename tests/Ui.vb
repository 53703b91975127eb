' Drives Form1 as a user would: its window shown under Xvfb, its message boxes and save dialogs
' answered with their default button, and the sweep device stand-in on /dev/ttyACM0.
Module Ui

    Function ShowForm() As Form1
        Dim form As New Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' Handles the window's messages until done is true or the time is up; says whether done became true.
    Function WaitFor(done As Func(Of Boolean), Optional seconds As Double = 20) As Boolean
        Dim limit As Date = Date.Now.AddSeconds(seconds)
        Do Until done()
            If Date.Now > limit Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(5)
        Loop
        Return True
    End Function

    ' Runs action, answering each dialog that opens meanwhile; returns the texts of the message boxes.
    Function Answering(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using closer As New Timer With {.Interval = 100}
            AddHandler closer.Tick,
                Sub()
                    For Each dialog As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.Modal).ToList()
                        Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                        If text IsNot Nothing Then texts.Add(text.GetValue(dialog))
                        dialog.AcceptButton.PerformClick()
                    Next
                End Sub
            closer.Start()
            action()
        End Using
        Return texts
    End Function

    ' Presses the start button and waits until the run has ended and unlocked the controls.
    Sub Sweep(form As Form1)
        form.Button6.PerformClick()
        Assert.True(WaitFor(Function() form.Button6.Enabled))
    End Sub

    ' The level in dBm that the sweep device stand-in gives at f Hz through a low-pass at 50 MHz.
    Function LowPassLevel(f As Double) As Double
        Return -10 - 10 * Math.Log10(1 + (f / 50000000.0) ^ 4)
    End Function

    ' Raises a control's protected event the way a user's key or click does.
    Sub Raise(control As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(control, {e})
    End Sub

End Module

' The sweep device stand-in, or a program in its place, joined by socat to /dev/ttyACM0 until disposed.
Class Device
    Implements IDisposable
    Private ReadOnly socat As Process

    Sub New(Optional arguments As String = "", Optional program As String = Nothing)
        If program Is Nothing Then program = "mono " & IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SweepDevice.exe") & " " & arguments
        socat = Process.Start(New ProcessStartInfo("socat", "pty,raw,echo=0,link=/dev/ttyACM0 EXEC:""" & program & """") With {.UseShellExecute = False})
        Assert.True(WaitFor(Function() IO.File.Exists("/dev/ttyACM0")))
    End Sub

    Sub Dispose() Implements IDisposable.Dispose
        Process.Start(New ProcessStartInfo("kill", socat.Id.ToString()) With {.UseShellExecute = False}).WaitForExit()
        socat.WaitForExit()
    End Sub
End Class
