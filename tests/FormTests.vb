' The main window, its settings and the exit.
Public Class FormTests
    Const NotANumber As String = "数値を入れてください"

    ''' <summary>
    ''' Builds the main form through the application's own startup, with the device running, so that
    ''' /dev/ttyACM0 exists and can be listed and chosen.
    ''' </summary>
    <Fact>
    Sub StartShowsTheDefaults()
        Using New Device()
            Dim application As Object = GetType(Form1).Assembly.CreateInstance("raltalor.My.MyApplication")
            application.GetType().GetMethod("OnCreateMainForm", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(application, Nothing)
            Using form As Form1 = application.GetType().GetProperty("MainForm", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(application)
                form.Show()
                ' The Y axis spans the upper limit (TextBox12, 0) less the range (TextBox15, 80),
                ' giving −80 to 0. The X axis runs from start (TextBox3, 0) to stop (TextBox4,
                ' 160), with centre TextBox2 at 80.
                Assert.Equal({"0", "80", "0", "80", "0", "160"},
                             {form.TextBox12.Text, form.TextBox15.Text, form.TextBox1.Text, form.TextBox2.Text, form.TextBox3.Text, form.TextBox4.Text})
                Assert.Equal({1D, 8D}, {form.NumericUpDown1.Value, form.NumericUpDown2.Value})
                Dim area As ChartArea = form.Chart1.ChartAreas(0)
                Assert.Equal({-80.0, 0.0, 0.0, 160.0}, {area.AxisY.Minimum, area.AxisY.Maximum, area.AxisX.Minimum, area.AxisX.Maximum})
                ' The port list is the system's serial ports in sorted order, so it also holds the
                ' pseudo-terminal that the device's socat links.
                Assert.Equal(IO.Ports.SerialPort.GetPortNames().OrderBy(Function(port) port), form.ComboBox1.Items.Cast(Of String))
                Assert.Equal("/dev/ttyACM0", form.ComboBox1.SelectedItem)
            End Using
        End Using
    End Sub

    <Fact>
    Sub YAxisUpperLimitMovesTheAxis()
        Using form As Form1 = ShowForm()
            Dim axis As Axis = form.Chart1.ChartAreas(0).AxisY
            ' The range of 80 is kept, so an upper limit of 10 moves the axis to 10 − 80 = −70
            ' through 10.
            form.TextBox12.Text = "10"
            form.Button5.PerformClick()
            Assert.Equal({-70.0, 10.0}, {axis.Minimum, axis.Maximum})
            ' A refused entry brings back the last accepted text and leaves the axis where it was.
            form.TextBox12.Text = "abc"
            Assert.Equal({NotANumber}, Answering(AddressOf form.Button5.PerformClick))
            Assert.Equal("10", form.TextBox12.Text)
            Assert.Equal({-70.0, 10.0}, {axis.Minimum, axis.Maximum})
        End Using
    End Sub

    <Fact>
    Sub YAxisRangeIsMadePositiveAndCut()
        Using form As Form1 = ShowForm()
            Dim axis As Axis = form.Chart1.ChartAreas(0).AxisY
            ' A range of −40 is taken as 40 below the upper limit of 0. A range of 100 is cut to
            ' the largest, 80, with a message, and the axis follows it to −80.
            form.TextBox15.Text = "-40"
            form.Button10.PerformClick()
            Assert.Equal({-40.0, 0.0}, {axis.Minimum, axis.Maximum})
            form.TextBox15.Text = "100"
            Assert.Equal({"最大レンジは80dBmです。"}, Answering(AddressOf form.Button10.PerformClick))
            Assert.Equal("80", form.TextBox15.Text)
            Assert.Equal(-80.0, axis.Minimum)
            form.TextBox15.Text = "x"
            Assert.Equal({NotANumber}, Answering(AddressOf form.Button10.PerformClick))
            Assert.Equal("80", form.TextBox15.Text)
        End Using
    End Sub

    <Fact>
    Sub ReferenceLevelRefusesANonNumber()
        Using form As Form1 = ShowForm()
            form.TextBox1.Text = "-5"
            form.Button1.PerformClick()
            form.TextBox1.Text = "x"
            Assert.Equal({NotANumber}, Answering(AddressOf form.Button1.PerformClick))
            Assert.Equal("-5", form.TextBox1.Text)
        End Using
    End Sub

    <Fact>
    Sub CentreKeepsTheSpan()
        Using form As Form1 = ShowForm()
            ' The span of 160 is kept around the new centre: 100 − 80 = 20 to 100 + 80 = 180. The
            ' interval is a twentieth of the span, 160 / 20 = 8.
            form.TextBox2.Text = "100"
            form.Button2.PerformClick()
            Dim axis As Axis = form.Chart1.ChartAreas(0).AxisX
            Assert.Equal({"20", "180"}, {form.TextBox3.Text, form.TextBox4.Text})
            Assert.Equal({20.0, 180.0, 8.0}, {axis.Minimum, axis.Maximum, axis.Interval})
            ' A stop above 2147 MHz does not fit in Integer.
            form.TextBox2.Text = "2100"
            Assert.Equal({NotANumber}, Answering(AddressOf form.Button2.PerformClick))
            Assert.Equal({"100", "20", "180"}, {form.TextBox2.Text, form.TextBox3.Text, form.TextBox4.Text})
        End Using
    End Sub

    <Fact>
    Sub StartMustStayBelowStop()
        Using form As Form1 = ShowForm()
            ' A start equal to the stop is refused as well as one above it, and the old start
            ' comes back.
            form.TextBox3.Text = "160"
            Assert.Equal({"ストップ周波数より小さくしてください"}, Answering(AddressOf form.Button3.PerformClick))
            Assert.Equal("0", form.TextBox3.Text)
            ' −3000 MHz is −3,000,000,000 Hz, below Integer's lowest value, so it is refused as
            ' not a number.
            form.TextBox3.Text = "-3000"
            Assert.Equal({NotANumber}, Answering(AddressOf form.Button3.PerformClick))
            Assert.Equal("0", form.TextBox3.Text)
            ' A start of 40 moves the centre to (40 + 160) / 2 = 100, and the interval to (160 −
            ' 40) / 20 = 6.
            form.TextBox3.Text = "40"
            form.Button3.PerformClick()
            Dim axis As Axis = form.Chart1.ChartAreas(0).AxisX
            Assert.Equal("100", form.TextBox2.Text)
            Assert.Equal({40.0, 160.0, 6.0}, {axis.Minimum, axis.Maximum, axis.Interval})
        End Using
    End Sub

    <Fact>
    Sub StopMustStayAboveStart()
        Using form As Form1 = ShowForm()
            ' A stop equal to the start of 0 is refused, and 3000 MHz is beyond Integer in Hz.
            ' After either, the box gets back 160.
            form.TextBox4.Text = "0"
            Assert.Equal({"スタート周波数より大きくしてください"}, Answering(AddressOf form.Button4.PerformClick))
            Assert.Equal("160", form.TextBox4.Text)
            form.TextBox4.Text = "3000"
            Assert.Equal({NotANumber}, Answering(AddressOf form.Button4.PerformClick))
            Assert.Equal("160", form.TextBox4.Text)
            ' A stop of 100 moves the centre to (0 + 100) / 2 = 50, and the interval to 100 / 20 =
            ' 5.
            form.TextBox4.Text = "100"
            form.Button4.PerformClick()
            Dim axis As Axis = form.Chart1.ChartAreas(0).AxisX
            Assert.Equal("50", form.TextBox2.Text)
            Assert.Equal({0.0, 100.0, 5.0}, {axis.Minimum, axis.Maximum, axis.Interval})
        End Using
    End Sub

    <Fact>
    Sub UnitChangesTheShownFrequenciesAndTheAxis()
        Using form As Form1 = ShowForm()
            Dim axis As Axis = form.Chart1.ChartAreas(0).AxisX
            ' Frequencies are shown in MHz at first. Hz multiplies the boxes and the axis by
            ' 1,000,000, and KHz gives a thousandth of that: a stop of 160000 with an interval of
            ' 8000, still a twentieth of the span.
            form.RadioButton1.Checked = True
            Assert.Equal({"80000000", "160000000"}, {form.TextBox2.Text, form.TextBox4.Text})
            Assert.Equal({"Hz", "160000000", "8000000"}, {axis.Title, axis.Maximum.ToString(), axis.Interval.ToString()})
            form.RadioButton2.Checked = True
            Assert.Equal("160000", form.TextBox4.Text)
            Assert.Equal({"KHz", "160000", "8000"}, {axis.Title, axis.Maximum.ToString(), axis.Interval.ToString()})
        End Using
    End Sub

    <Fact>
    Sub OnlyDigitsMinusAndControlKeysGetThrough()
        Using form As Form1 = ShowForm()
            ' Each numeric entry box must let digits, the minus sign and backspace (ChrW(8)) reach
            ' the box. It must mark letters, the point, the space and the plus sign as handled, so
            ' that they are dropped.
            For Each box As TextBox In {form.TextBox1, form.TextBox2, form.TextBox3, form.TextBox4, form.TextBox5, form.TextBox12, form.TextBox15}
                For Each key As Char In "0579-" & ChrW(8)
                    Dim press As New KeyPressEventArgs(key)
                    Raise(box, "OnKeyPress", press)
                    Assert.False(press.Handled, box.Name & " blocks " & AscW(key))
                Next
                For Each key As Char In "a. +"
                    Dim press As New KeyPressEventArgs(key)
                    Raise(box, "OnKeyPress", press)
                    Assert.True(press.Handled, box.Name & " lets through " & AscW(key))
                Next
            Next
        End Using
    End Sub

    <Fact>
    Sub ExitClosesTheWindow()
        ' No Using here: the exit button itself closes the form, which leaves it disposed.
        Dim form As Form1 = ShowForm()
        form.Button9.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

End Class
