' Sweeps through SerialPort1 with the sweep device stand-in on /dev/ttyACM0, and their CSV save.
Public Class SweepTests

    <Fact>
    Sub SweepPlotsTheDevicesLevels()
        Using device As New Device("--lowpass 50000000"), form As Form1 = ShowForm()
            ' No port listed, as on a machine without serial ports, and then one that cannot be opened.
            form.ComboBox1.Items.Clear()
            Assert.Equal({"COMポートがオープンできません。"}, Answering(AddressOf form.Button6.PerformClick))
            form.ComboBox1.Items.Add("/dev/ttyACM0")
            form.ComboBox1.SelectedIndex = form.ComboBox1.Items.Add("/dev/ttyACM9")
            Assert.Equal({"COMポートがオープンできません。"}, Answering(AddressOf form.Button6.PerformClick))
            ' A port that fails to open must not leave the timer running.
            Assert.False(form.Timer1.Enabled)

            form.ComboBox1.SelectedItem = "/dev/ttyACM0"
            ' A step of 10 over 0–160 MHz gives 16 steps, so 17 points from 0 to 160.
            form.NumericUpDown1.Value = 10
            form.Button6.PerformClick()
            ' The start button stays disabled for the whole run. Its coming back on is the sign
            ' that the run has ended.
            Assert.False(form.Button6.Enabled)
            ' The status label shows the frequency being measured, padded to nine digits with
            ' separators. Seeing 80 MHz shows that the run has reached the middle of the sweep.
            Assert.True(WaitFor(Function() form.ToolStripStatusLabel1.Text = "080,000,000Hz"))
            Assert.True(WaitFor(Function() form.Button6.Enabled))
            Dim points As DataPointCollection = form.Chart1.Series(0).Points
            Assert.Equal(17, points.Count)
            ' The point at 0 Hz lies at −80, the bottom of the axis, not at the −10 dBm the device
            ' gives there.
            Assert.Equal(-80.0, points(0).YValues(0))
            For Each i As Integer In {1, 5, 10, 16}
                Assert.Equal(10.0 * i, points(i).XValue)
                Assert.InRange(points(i).YValues(0), LowPassLevel(10000000.0 * i) - 0.05, LowPassLevel(10000000.0 * i) + 0.05)
            Next
            ' At the end of a run, the port is closed and the controls locked during the run are
            ' enabled again.
            Assert.False(form.SerialPort1.IsOpen)
            Assert.True(form.RadioButton4.Enabled And form.RadioButton5.Enabled And form.RadioButton6.Enabled And form.Button8.Enabled)
        End Using
    End Sub

    <Fact>
    Sub StepAndSweepTime()
        Using device As New Device(), form As Form1 = ShowForm()
            ' A step of 5 gives 160 / 5 = 32 steps and 33 points, the last at 160.
            form.NumericUpDown1.Value = 5
            form.NumericUpDown2.Value = 3
            Sweep(form)
            ' 32 steps in the least time: 50 ms a step, so 1.6 s, shown as 2.
            Assert.Equal(50, form.Timer1.Interval)
            Assert.Equal(2D, form.NumericUpDown2.Value)
            Dim points As DataPointCollection = form.Chart1.Series(0).Points
            Assert.Equal(33, points.Count)
            Assert.Equal({5.0, 160.0}, {points(1).XValue, points(32).XValue})

            ' A step equal to the whole 160 MHz span is refused too. Nothing is started and the
            ' start button stays enabled.
            form.NumericUpDown1.Value = 160
            Assert.Equal({"ステップ周波数がスイープ範囲よりも、大きくなっています。"}, Answering(AddressOf form.Button6.PerformClick))
            Assert.False(form.Timer1.Enabled Or form.SerialPort1.IsOpen)
            Assert.True(form.Button6.Enabled)
        End Using
    End Sub

    <Fact>
    Sub RepeatStartsAgainUntilStop()
        Using device As New Device(), form As Form1 = ShowForm()
            ' A step of 40 gives five points per sweep. Seeing four and then one shows that the
            ' sweep cleared its points and started again at 0 without being asked. The stop button
            ' ends the repeat so that it does not outlive the test.
            form.NumericUpDown1.Value = 40
            form.CheckBox2.Checked = True
            form.Button6.PerformClick()
            Dim points As DataPointCollection = form.Chart1.Series(0).Points
            Assert.True(WaitFor(Function() points.Count = 4))
            Assert.True(WaitFor(Function() points.Count = 1))
            Assert.Equal(0.0, points(0).XValue)
            Assert.True(form.Timer1.Enabled)
            form.Button7.PerformClick()
        End Using
    End Sub

    <Fact>
    Sub StopEndsTheRun()
        Using device As New Device(), form As Form1 = ShowForm()
            form.Button6.PerformClick()
            Dim points As DataPointCollection = form.Chart1.Series(0).Points
            ' Waiting for three points makes sure the run is under way before it is stopped.
            Assert.True(WaitFor(Function() points.Count >= 3))
            form.Button7.PerformClick()
            Assert.False(form.SerialPort1.IsOpen Or form.Timer1.Enabled)
            Assert.True(form.Button6.Enabled And form.RadioButton4.Enabled And form.RadioButton5.Enabled And form.RadioButton6.Enabled And form.Button8.Enabled)
            ' Stopping resets the status label to zero. No point is added in the half second
            ' after, so no reading is still being plotted.
            Assert.Equal("000,000,000Hz", form.ToolStripStatusLabel1.Text)
            Dim count As Integer = points.Count
            Assert.False(WaitFor(Function() points.Count <> count, 0.5))
        End Using
    End Sub

    <Fact>
    Sub NormalisedSweepGivesTheFilterAgainstTheCalibration()
        Const NoCalibration As String = "CALがまだか、スイープ条件が変更されたため、CALを行ってください"
        Using form As Form1 = ShowForm()
            form.ComboBox1.Items.Add("/dev/ttyACM0")
            form.ComboBox1.SelectedItem = "/dev/ttyACM0"
            form.NumericUpDown1.Value = 10
            Using New Device()
                ' Without a previous sweep under RadioButton4, RadioButton5 refuses to start, and
                ' neither the timer nor the port is left on.
                form.RadioButton5.Checked = True
                Assert.Equal({NoCalibration}, Answering(AddressOf form.Button6.PerformClick))
                Assert.False(form.Timer1.Enabled Or form.SerialPort1.IsOpen)

                ' Choosing RadioButton4 unchecks the zero-span box. The sweep that follows, on the
                ' plain through connection, is what lets the later RadioButton5 sweep run.
                form.CheckBox1.Checked = True
                form.RadioButton4.Checked = True
                Assert.False(form.CheckBox1.Checked)
                Sweep(form)
            End Using
            Using New Device("--lowpass 50000000")
                form.TextBox1.Text = "-3"
                form.Button1.PerformClick()
                form.RadioButton5.Checked = True
                Sweep(form)
                Dim points As DataPointCollection = form.Chart1.Series(0).Points
                Assert.Equal(17, points.Count)
                For i As Integer = 0 To 16
                    ' The reference plus the filter's response: its level less the generator's -10 dBm.
                    Dim expected As Double = -3 + LowPassLevel(10000000.0 * i) + 10
                    Assert.InRange(points(i).YValues(0), expected - 0.1, expected + 0.1)
                Next

                ' Changing the start frequency after that first sweep makes RadioButton5 refuse
                ' again with the same message.
                form.TextBox3.Text = "10"
                form.Button3.PerformClick()
                Assert.Equal({NoCalibration}, Answering(AddressOf form.Button6.PerformClick))
            End Using
        End Using
    End Sub

    <Fact>
    Sub ZeroSpanHoldsTheStartFrequency()
        Using device As New Device("--lowpass 50000000"), form As Form1 = ShowForm()
            form.CheckBox1.Checked = True
            ' With the zero-span box checked, a start of 0 Hz is refused. The frequency held must
            ' be another.
            Assert.Equal({"ゼロスパンの場合は、スタート周波数に、0Hz以外を設定してください。"}, Answering(AddressOf form.Button6.PerformClick))
            form.TextBox3.Text = "50"
            form.Button3.PerformClick()
            ' With a sweep time of 1 s, the X axis shows time in milliseconds, 0 to 1000 with
            ' gridlines every 200. The 51 points lie 1000 / 50 = 20 ms apart, all at the level of
            ' the 50 MHz start, about −13.01 dBm.
            form.NumericUpDown2.Value = 1
            Sweep(form)
            Dim axis As Axis = form.Chart1.ChartAreas(0).AxisX
            Assert.Equal({"mS", "1000", "200"}, {axis.Title, axis.Maximum.ToString(), axis.Interval.ToString()})
            Dim points As DataPointCollection = form.Chart1.Series(0).Points
            Assert.Equal(51, points.Count)
            Assert.Equal({0.0, 20.0, 1000.0}, {points(0).XValue, points(1).XValue, points(50).XValue})
            Assert.All(points, Sub(p) Assert.InRange(p.YValues(0), LowPassLevel(50000000.0) - 0.05, LowPassLevel(50000000.0) + 0.05))
        End Using
    End Sub

    <Fact>
    Sub CsvHoldsAPlottedPointALine()
        Using device As New Device(), form As Form1 = ShowForm()
            ' A step of 40 gives five points, so five lines of "x,y", starting with the 0 Hz point
            ' at −80.
            form.NumericUpDown1.Value = 40
            Sweep(form)
            Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString() & ".csv")
            form.SaveFileDialog1.FileName = file
            ' Answering also accepts the save dialog, but it records only message boxes, so an
            ' empty list means that the save raised no message.
            Assert.Empty(Answering(AddressOf form.Button8.PerformClick))
            Dim lines As String() = IO.File.ReadAllLines(file)
            IO.File.Delete(file)
            Assert.Equal(5, lines.Length)
            Assert.Equal("0,-80", lines(0))
            Assert.Equal(form.Chart1.Series(0).Points.Select(Function(p) p.XValue & "," & p.YValues(0)), lines)

            ' A file under /proc cannot be written, and the save shows its failure message.
            form.SaveFileDialog1.FileName = "/proc/raltalor.csv"
            Assert.Equal({"保存に失敗しました"}, Answering(AddressOf form.Button8.PerformClick))
        End Using
    End Sub

    <Fact>
    Sub NoAnswerEndsTheRun()
        ' sleep neither reads the commands nor answers them. The run ends with the timeout
        ' message, the port closed and the timer off.
        Using device As New Device(program:="sleep 30"), form As Form1 = ShowForm()
            Assert.Equal({"受信タイムアウトです。"}, Answering(Sub() Sweep(form)))
            Assert.False(form.SerialPort1.IsOpen Or form.Timer1.Enabled)
        End Using
    End Sub

End Class
