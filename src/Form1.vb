''' <summary>
''' Runs a swept level measurement through a device on a serial port and plots the readings in dBm
''' on Chart1. Button6 opens the port and, through start_dbm or start_zero, fixes the step, point
''' count and Timer1 interval. Each tick then sends the current frequency, reads one line back,
''' converts it to dBm and hands it to timer_dbm (frequency sweep) or timer_zero (fixed frequency
''' over time). Those two add the point and advance the run or end it through all_stop. Frequencies
''' are held in Hz and shown and typed in the unit set by unit_f, and x_axi_set keeps the axis
''' matched to them. Calibration mode stores one sweep in cal_dt and normalize mode shifts later
''' sweeps by it, so any change to start, stop or centre resets cal_cnt and requires a new
''' calibration.
''' </summary>
Public Class Form1


    ''' <summary>
    ''' Top of the Y axis in dBm; the axis runs from disp_hi_level - disp_renji up to it, so 0 and
    ''' 80 give -80 to 0.
    ''' </summary>
    Dim disp_hi_level As Double = 0      'DBMの表示の上限
    Dim disp_renji As Double = 80        'DBMの表示の幅
    Dim ref_level As Double = 0     'レファレンスレベル
    ''' <summary>
    ''' Frequencies are kept in Hz; the defaults give a 0 to 160 MHz sweep centred on 80 MHz.
    ''' </summary>
    Dim center_f As Integer = 80000000   'センター
    Dim start_f As Integer = 0           'スタート
    Dim stop_f As Integer = 160000000    'ストップ
    ''' <summary>
    ''' Divisor used to show frequencies and multiplier applied to typed values and to sweep_step,
    ''' so 1, 1000 or 1000000 makes the boxes and the step read in Hz, kHz or MHz.
    ''' </summary>
    Dim unit_f As Integer = 1000000      'MHz KHz Hz

    ''' <summary>
    ''' Whole seconds for one sweep; start_dbm may raise it so no step is shorter than 50 ms, and
    ''' zero span uses it as the screen width.
    ''' </summary>
    Dim sweep_time As Integer = 8       ' 1ループ何秒かかるか SEC
    Dim sweep_step As Integer = 1       'Sweepするステップ　MHz
    ''' <summary>
    ''' A sweep plots sweep_step_max + 1 points, from start_f up to start_f + sweep_step_max *
    ''' sweep_step_f.
    ''' </summary>
    Dim sweep_step_max As Integer = 10   '全てのステップ数
    ''' <summary>
    ''' In Hz, sweep_step * unit_f, set by start_dbm.
    ''' </summary>
    Dim sweep_step_f As Integer        '現在のステップ幅
    Dim sweep_step_cnt As Integer = 0   '現在のステップ＃
    ''' <summary>
    ''' Sent on the next tick, and used as the X value of the reading that comes back.
    ''' </summary>
    Dim dds_out_f As Integer = 0        '現在の設定周波数
    Dim recv_cnt As Integer = 0         '制御用カウンタ

    '測定終了後の2点記憶（丸のマーカー）
    Dim mark_point1 As Integer = -1
    '測定終了後の2点記憶（X印のマーカー）
    Dim mark_point2 As Integer = -1

    'キャリブレーションデータの記憶
    Dim cal_on As Integer = 0           'キャリブレーションなし
    ''' <summary>
    ''' One reading per point of the calibration sweep, indexed by point number; start_dbm sizes it
    ''' to sweep_step_max + 2 entries.
    ''' </summary>
    Dim cal_dt() As Double              'キャリブレーションデータ
    ''' <summary>
    ''' Reaches sweep_step_max + 1 only after a full calibration sweep; 0 means there is no usable
    ''' calibration.
    ''' </summary>
    Dim cal_cnt As Integer = 0          'カウンタ

    'ノーマルデータの記憶（現在のデータからキャリブレーションデータを引いた値）
    Dim nor_on As Integer = 0           'ノーマル記憶なし
    ''' <summary>
    ''' Index into cal_dt of the calibration reading for the point now being normalized.
    ''' </summary>
    Dim nor_cnt As Integer = 0          'カウンタ

    'ゼロスパンの表示
    Dim zero_on As Integer = 0          'ゼロスパンじゃない
    ''' <summary>
    ''' Screen width in seconds, copied from sweep_time by start_zero.
    ''' </summary>
    Dim zero_time_max As Integer = 0    '一画面のトータルタイム
    ''' <summary>
    ''' Milliseconds between zero-span samples, one fiftieth of the screen.
    ''' </summary>
    Dim zero_time_step As Double = 0       '1ステップの時間　ミリsec
    ''' <summary>
    ''' X value of the next zero-span point in ms; because this is an Integer, each addition of
    ''' zero_time_step is rounded.
    ''' </summary>
    Dim zero_time As Integer = 9        'X軸　時間

    ''' <summary>
    ''' Shows the Hz fields in the current unit, e.g. 80000000 Hz with unit_f 1000 shows 80000.
    ''' </summary>
    Public Sub f_disp()
        TextBox2.Text = center_f / unit_f
        TextBox3.Text = start_f / unit_f
        TextBox4.Text = stop_f / unit_f
    End Sub
    ''' <summary>
    ''' Also runs when TextBox12 loses focus, so leaving the box applies it. A non-numeric entry
    ''' fails the conversion, the box is restored, and the axis is set again from the old value.
    ''' </summary>
    Private Sub Button5_Click_1(sender As System.Object, e As System.EventArgs) Handles Button5.Click, TextBox12.Leave
        Try
            disp_hi_level = TextBox12.Text
        Catch ex As Exception
            MsgBox("数値を入れてください")
            TextBox12.Text = disp_hi_level
        End Try
        Chart1.ChartAreas(0).AxisY.Minimum = disp_hi_level - disp_renji
        Chart1.ChartAreas(0).AxisY.Maximum = disp_hi_level
    End Sub

    Private Sub Button10_Click_1(sender As System.Object, e As System.EventArgs) Handles Button10.Click, TextBox15.Leave
        Try
            disp_renji = TextBox15.Text
            ' The range is taken as a positive width capped at 80 dB; for example, -100 becomes
            ' 100 and then 80.
            disp_renji = Math.Abs(disp_renji)
            If disp_renji > 80 Then
                MsgBox("最大レンジは80dBmです。")
                disp_renji = 80
                TextBox15.Text = 80
            End If
        Catch ex As Exception
            MsgBox("数値を入れてください")
            TextBox15.Text = disp_renji
        End Try
        Chart1.ChartAreas(0).AxisY.Minimum = disp_hi_level - disp_renji
        Chart1.ChartAreas(0).AxisY.Maximum = disp_hi_level
    End Sub

    ''' <summary>
    ''' timer_dbm adds ref_level minus each point's calibration reading, so normalized traces sit
    ''' around this level.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click, TextBox1.Leave
        Try
            ref_level = TextBox1.Text
        Catch ex As Exception
            MsgBox("数値を入れてください")
            TextBox1.Text = ref_level
        End Try
    End Sub

    ''' <summary>
    ''' Moves the sweep to a new centre and keeps the span; for example, 0 to 160 MHz with a centre
    ''' of 100 MHz becomes 20 to 180 MHz.
    ''' </summary>
    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click, TextBox2.Leave
        Dim hosei As Double
        Try
            ' A product too large for Integer throws on assignment and is handled like a
            ' non-numeric entry.
            center_f = TextBox2.Text * unit_f
        Catch ex As Exception
            MsgBox("数値を入れてください")
            TextBox2.Text = center_f / unit_f
        End Try
        ' Start and stop must fit in Integer too, or the centre stays as it was.
        If Math.Abs(CDbl(center_f)) + (stop_f - start_f) / 2 >= Integer.MaxValue Then
            MsgBox("数値を入れてください")
            center_f = start_f + (stop_f - start_f) / 2
        End If
        ' Half of the old span, taken before start or stop is changed.
        hosei = (stop_f - start_f) / 2
        start_f = center_f - hosei
        stop_f = center_f + hosei
        f_disp()
        x_axi_set()
        ' The stored calibration no longer matches the frequencies, so start_dbm refuses a
        ' normalized sweep until calibration runs again.
        cal_cnt = 0

    End Sub
    ''' <summary>
    ''' Sets a new start, keeps stop and recentres; a start at or above stop is refused and the box
    ''' is restored.
    ''' </summary>
    Private Sub Button3_Click(sender As System.Object, e As System.EventArgs) Handles Button3.Click, TextBox3.Leave
        Dim tmp_dt As Integer
        Try
            tmp_dt = TextBox3.Text * unit_f
        Catch ex As Exception
            MsgBox("数値を入れてください")
            TextBox3.Text = start_f / unit_f
            Exit Sub
        End Try
        If tmp_dt >= stop_f Then
            MsgBox("ストップ周波数より小さくしてください")
            TextBox3.Text = start_f / unit_f
        Else
            start_f = tmp_dt
            Chart1.ChartAreas(0).AxisX.Minimum = start_f
            center_f = start_f + (stop_f - start_f) / 2
            f_disp()
            x_axi_set()
            cal_cnt = 0
        End If
    End Sub

    ''' <summary>
    ''' Sets a new stop, keeps start and recentres; a stop at or below start is refused and the box
    ''' is restored.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click, TextBox4.Leave
        Dim tmp_dt As Integer
        Try
            tmp_dt = TextBox4.Text * unit_f
        Catch ex As Exception
            MsgBox("数値を入れてください")
            TextBox4.Text = stop_f / unit_f
            Exit Sub
        End Try
        If tmp_dt <= start_f Then
            MsgBox("スタート周波数より大きくしてください")
            TextBox4.Text = stop_f / unit_f
        Else
            stop_f = tmp_dt
            Chart1.ChartAreas(0).AxisX.Maximum = stop_f
            center_f = start_f + (stop_f - start_f) / 2
            f_disp()
            x_axi_set()
            cal_cnt = 0
        End If
    End Sub

    ''' <summary>
    ''' Lets through digits, the minus sign and control characters such as backspace. Anything else,
    ''' including a decimal point, is dropped, so only whole numbers can be typed.
    ''' </summary>
    Public Sub key_chk(ByRef e As System.Windows.Forms.KeyPressEventArgs)
        If (e.KeyChar < "0"c Or "9"c < e.KeyChar) Then
            e.Handled = True
        End If
        ' Runs after the digit test so it can let back in '-' and the control keys that the first
        ' test blocked.
        If (e.KeyChar = "-"c Or e.KeyChar < " "c) Then
            e.Handled = False
        End If
    End Sub

    Private Sub TextBox1_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox1.KeyPress
        key_chk(e)
    End Sub

    Private Sub TextBox2_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox2.KeyPress
        key_chk(e)
    End Sub
    Private Sub TextBox3_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox3.KeyPress
        key_chk(e)
    End Sub

    Private Sub TextBox4_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox4.KeyPress
        key_chk(e)
    End Sub

    Private Sub TextBox5_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox5.KeyPress
        key_chk(e)
    End Sub
    Private Sub TextBox12_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox12.KeyPress
        key_chk(e)
    End Sub

    Private Sub TextBox15_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles TextBox15.KeyPress
        key_chk(e)
    End Sub

    ''' <summary>
    ''' Zero span shows 0 to the screen width in ms with five intervals (8 s gives a 1600 ms
    ''' interval). Otherwise the axis spans start to stop in the current unit with 20 intervals, so
    ''' 0 to 160 MHz gives 8 MHz.
    ''' </summary>
    Sub x_axi_set()
        If zero_on = 1 Then
            Chart1.ChartAreas(0).AxisX.Minimum = 0
            Chart1.ChartAreas(0).AxisX.Maximum = zero_time_max * 1000
            Chart1.ChartAreas(0).AxisX.Interval = zero_time_step * 10
            Chart1.ChartAreas(0).AxisX.Title = "mS"
        Else
            Chart1.ChartAreas(0).AxisX.Minimum = start_f / unit_f
            Chart1.ChartAreas(0).AxisX.Maximum = stop_f / unit_f
            Chart1.ChartAreas(0).AxisX.Interval = ((stop_f - start_f) / unit_f) / 20
            ' Any other unit_f leaves the previous title in place.
            If unit_f = 1 Then
                Chart1.ChartAreas(0).AxisX.Title = "Hz"
            End If
            If unit_f = 1000 Then
                Chart1.ChartAreas(0).AxisX.Title = "KHz"
            End If
            If unit_f = 1000000 Then
                Chart1.ChartAreas(0).AxisX.Title = "MHz"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the display changes, because the Hz fields stay the same; but typed values and the next
    ''' sweep's step are now read in the new unit.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton1.CheckedChanged
        unit_f = 1
        f_disp()
        x_axi_set()
    End Sub

    Private Sub RadioButton2_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton2.CheckedChanged
        unit_f = 1000
        f_disp()
        x_axi_set()
    End Sub

    Private Sub RadioButton3_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton3.CheckedChanged
        unit_f = 1000000
        f_disp()
        x_axi_set()
    End Sub

    ''' <summary>
    ''' Fills the boxes and axes from the field defaults and lists the serial ports, selecting the
    ''' first one if there is any.
    ''' </summary>
    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = ref_level
        TextBox12.Text = disp_hi_level
        TextBox15.Text = disp_renji
        NumericUpDown1.Value = sweep_step
        NumericUpDown2.Value = sweep_time
        f_disp()
        Chart1.ChartAreas(0).AxisY.Minimum = disp_hi_level - disp_renji
        Chart1.ChartAreas(0).AxisY.Maximum = disp_hi_level
        x_axi_set()
        Dim ports As String() = IO.Ports.SerialPort.GetPortNames()
        ComboBox1.Items.Clear()
        Dim port As String
        For Each port In ports
            ComboBox1.Items.Add(port)
        Next
        If ComboBox1.Items.Count > 0 Then
            ComboBox1.SelectedIndex = 0
        End If


    End Sub

    ''' <summary>
    ''' Prepares a frequency sweep, or shows a message and returns False when it cannot run.
    ''' </summary>
    Function start_dbm() As Boolean
        Dim i As Integer
        If nor_on = 1 Then
            ' Normalizing needs a calibration taken since the frequencies last changed.
            If cal_cnt = 0 Then
                MsgBox("CALがまだか、スイープ条件が変更されたため、CALを行ってください")
                Return False
            Else
                nor_cnt = 0
            End If
        End If
        sweep_step_f = sweep_step * unit_f

        ' Refusing a step that is not smaller than the span keeps sweep_step_max at 1 or more, so
        ' the division below cannot reach zero.
        If sweep_step_f >= (stop_f - start_f) Then
            MsgBox("ステップ周波数がスイープ範囲よりも、大きくなっています。")
            Return False
        End If

        ' Rounded to a whole number on assignment, e.g. 160 MHz / 1 MHz = 160.
        sweep_step_max = (stop_f - start_f) / sweep_step_f

        If cal_on = 1 Then
            cal_cnt = 0
            ReDim cal_dt(sweep_step_max + 1)    '1つ多く持っている（MAX値＋1個目（0)）
        End If
        ' CheckBox3 asks for the shortest sweep: setting 1 s lets the 50 ms floor below decide the
        ' real time.
        If CheckBox3.Checked = True Then
            sweep_time = 1
            NumericUpDown2.Value = sweep_time
        End If

        ' Milliseconds per point; 8 s over 160 steps gives 50. Below 50 the interval is held at 50
        ' and sweep_time is recomputed: 1 s over 160 steps gives 6, so the interval becomes 50 ms
        ' and sweep_time becomes 160 * 50 / 1000 = 8 s.
        i = ((sweep_time * 1000) / (sweep_step_max))
        If i < 50 Then
            i = 50
            sweep_time = (sweep_step_max * i / 1000)
            If sweep_time > 10000 Then
                sweep_time = 10000
            End If
            NumericUpDown2.Value = sweep_time
        End If


        Timer1.Interval = i

        ' The first tick sends start_f and plots point 0.
        sweep_step_cnt = 0
        dds_out_f = start_f
        Return True
    End Function
    ''' <summary>
    ''' Holds the output at start_f and takes 50 samples per screen; for example, 8 s gives a tick
    ''' every 160 ms up to 8000 ms.
    ''' </summary>
    Sub start_zero()
        dds_out_f = start_f

        zero_time = 0

        zero_time_max = sweep_time
        zero_time_step = (zero_time_max * 1000) / 50
        Timer1.Interval = zero_time_step

    End Sub

    Private Sub Button6_Click(sender As System.Object, e As System.EventArgs) Handles Button6.Click
        ' Zero span sends start_f as its only frequency, so start_f must be above 0 Hz.
        If zero_on = 1 And start_f <= 0 Then
            MsgBox("ゼロスパンの場合は、スタート周波数に、0Hz以外を設定してください。")
            Exit Sub
        End If
        ' With no serial port listed, none is selected.
        If ComboBox1.SelectedItem Is Nothing Then
            MsgBox("COMポートがオープンできません。")
            Exit Sub
        End If
        SerialPort1.PortName = ComboBox1.SelectedItem.ToString
        If SerialPort1.IsOpen = True Then
            SerialPort1.Close()
        End If

        Try
            SerialPort1.PortName = ComboBox1.SelectedItem.ToString
            SerialPort1.Open()
        Catch ex As Exception
            MsgBox("COMポートがオープンできません。")
            Exit Sub
        End Try

        If zero_on = 0 Then
            ' A refused sweep closes the port again and starts nothing.
            If Not start_dbm() Then
                all_stop()
                Exit Sub
            End If
        Else
            start_zero()
        End If

        x_axi_set()
        Chart1.Series(0).Points.Clear()
        ' The cleared points took their markers with them.
        mark_point1 = -1
        mark_point2 = -1
        ' These controls stay disabled until all_stop, so the mode cannot be changed and no file
        ' saved while a run is going.
        Button6.Enabled = False
        RadioButton4.Enabled = False
        RadioButton5.Enabled = False
        RadioButton6.Enabled = False
        Button8.Enabled = False
        Timer1.Enabled = True

    End Sub
    ''' <summary>
    ''' Every run ends here: the stop button, a finished sweep, a refused start or a read timeout.
    ''' Errors from Close are ignored, and the controls disabled by Button6 are enabled again.
    ''' </summary>
    Sub all_stop()
        Try
            SerialPort1.Close()
        Catch ex As Exception
        End Try
        Timer1.Enabled = False
        Button6.Enabled = True
        RadioButton4.Enabled = True
        RadioButton5.Enabled = True
        RadioButton6.Enabled = True
        Button8.Enabled = True
        ToolStripStatusLabel1.Text = "000,000,000Hz"
    End Sub

    Private Sub Button7_Click(sender As System.Object, e As System.EventArgs) Handles Button7.Click
        all_stop()
    End Sub

    ''' <summary>
    ''' Records one swept point. In calibration mode it is stored, in normalize mode it is shifted
    ''' by its calibration reading, and after the last point the sweep either repeats or stops.
    ''' </summary>
    Sub timer_dbm(ByVal ydt As Double)
        If cal_on = 1 Then
            cal_dt(cal_cnt) = ydt
            cal_cnt = cal_cnt + 1
        End If
        ' Applies only when cal_cnt matches this sweep's point count, so with a different step
        ' count the raw values are plotted. With ref_level 0 and a calibration reading of -12 at
        ' this point, a reading of -15 becomes -3.
        If nor_on = 1 And cal_cnt = sweep_step_max + 1 Then
            ydt = ydt + (ref_level - cal_dt(nor_cnt))
            nor_cnt = nor_cnt + 1
        End If
        Chart1.Series(0).Points.AddXY(dds_out_f / unit_f, ydt)
        dds_out_f += sweep_step_f

        sweep_step_cnt = sweep_step_cnt + 1
        ' sweep_step_max + 1 points are now plotted, e.g. 161 for 0 to 160 MHz at 1 MHz.
        If sweep_step_cnt > sweep_step_max Then
            ' A calibration sweep never repeats, so cal_cnt stops at sweep_step_max + 1 and stays
            ' within cal_dt.
            If CheckBox2.Checked = True And cal_on = 0 Then
                sweep_step_cnt = 0
                nor_cnt = 0
                dds_out_f = start_f
                Chart1.Series(0).Points.Clear()
                mark_point1 = -1
                mark_point2 = -1
            Else
                all_stop()
            End If
        End If
    End Sub

    ''' <summary>
    ''' X is elapsed time rather than frequency; dds_out_f never changes here, so every tick reads
    ''' the same frequency.
    ''' </summary>
    Sub timer_zero(ByVal ydt As Double)
        Chart1.Series(0).Points.AddXY(zero_time, ydt)
        zero_time += zero_time_step
        ' At 8 s with 160 ms steps this passes 8000 after the point at 8000, which gives 51 points
        ' per screen.
        If zero_time > zero_time_max * 1000 Then
            If CheckBox2.Checked = True Then
                Chart1.Series(0).Points.Clear()
                mark_point1 = -1
                mark_point2 = -1
                zero_time = 0
            Else
                all_stop()

            End If
        End If
    End Sub

    ''' <summary>
    ''' Takes one sample per tick. ReadLine blocks until a full reply line arrives or the port's
    ''' read timeout runs out, so each reply must end with the port's newline.
    ''' </summary>
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Dim out_str As String
        Dim rcv_str As String = ""

        ' Once the port is closed, the timer is stopped instead of writing to the port.
        If SerialPort1.IsOpen = False Then
            Timer1.Enabled = False
            Button6.Enabled = True
            Exit Sub
        End If
        ' Nine zero-padded digits in Hz, e.g. F080000000 for 80 MHz.
        out_str = "F" + dds_out_f.ToString("000000000")
        ToolStripStatusLabel1.Text = dds_out_f.ToString("000,000,000Hz")
        SerialPort1.Write(out_str)
        Try
            rcv_str = SerialPort1.ReadLine()
        Catch ex As Exception
            all_stop()
            MsgBox("受信タイムアウトです。")
            Exit Sub
        End Try
        Dim dt As Double
        ' Val reads the leading number of the reply and returns 0 if there is none.
        dt = Val(rcv_str)
        dt = (dt * 0.002437)

        Dim dt_dbm As Double

        ' For example, a reading of 1000 scales to 2.437 and gives (2.437 - 0.25) / 0.025 - 74 =
        ' 13.48 dBm.
        dt_dbm = ((dt - 0.250) / 0.025) - 74
        ' At 0 or 1 Hz the reading is replaced by -80, the bottom of the widest display range.
        If dds_out_f <= 1 Then
            dt_dbm = -80
        End If

        If zero_on = 0 Then
            timer_dbm(dt_dbm)
        Else
            timer_zero(dt_dbm)
        End If
    End Sub
    Private Sub NumericUpDown2_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown2.ValueChanged
        sweep_time = NumericUpDown2.Value
    End Sub
    Private Sub NumericUpDown1_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        sweep_step = NumericUpDown1.Value
    End Sub

    Private Sub Chart1_MouseClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles Chart1.MouseClick
        '測定終了後のクリック。2点を記憶する。

        Dim result As System.Windows.Forms.DataVisualization.Charting.HitTestResult
        Dim swr As Double
        Dim refl_coef As Double
        Dim y_val As Double
        ' A click away from a point throws here, and so do ΔHz and ΔdBm until both markers exist. The
        ' exception is ignored, so the readouts keep their last values.
        Try
            result = Chart1.HitTest(e.X, e.Y)
            ' RadioButton7 selects the circle marker (TextBox6, 7 and 14); otherwise the cross
            ' marker (TextBox8, 9 and 13) is placed.
            If RadioButton7.Checked = True Then
                y_val = Chart1.Series(0).Points(result.PointIndex).YValues(0)
                ' The reading is treated as a return loss in dB: -20 gives a reflection
                ' coefficient of 0.1 and an SWR of 1.1 / 0.9 = 1.22, while 0 or above makes the
                ' coefficient 1 or more, so ∞ is shown.
                If y_val >= 0 Then
                    TextBox14.Text = "∞"
                Else
                    refl_coef = 10 ^ (y_val / 20)
                    swr = (1 + refl_coef) / (1 - refl_coef)
                    TextBox14.Text = swr.ToString("F")
                    If IsNumeric(TextBox13.Text) Then
                        ' SWR difference between the two markers, shown once the other box holds a
                        ' number.
                        TextBox5.Text = Math.Abs(TextBox14.Text - TextBox13.Text)
                    End If
                End If
                TextBox6.Text = Chart1.Series(0).Points(result.PointIndex).XValue.ToString("F")
                TextBox7.Text = Chart1.Series(0).Points(result.PointIndex).YValues(0).ToString("F")
                Chart1.Series(0).Points(result.PointIndex).MarkerStyle = DataVisualization.Charting.MarkerStyle.Circle
                ' Only one circle and one cross are shown at a time. The previous point's marker
                ' is cleared, unless the same point is clicked again.
                If mark_point1 <> -1 And mark_point1 <> result.PointIndex Then
                    Chart1.Series(0).Points(mark_point1).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
                End If
                mark_point1 = result.PointIndex
            Else
                y_val = Chart1.Series(0).Points(result.PointIndex).YValues(0)
                If y_val >= 0 Then
                    TextBox13.Text = "∞"
                Else
                    refl_coef = 10 ^ (y_val / 20)
                    swr = (1 + refl_coef) / (1 - refl_coef)
                    TextBox13.Text = swr.ToString("F")
                    If IsNumeric(TextBox14.Text) Then
                        TextBox5.Text = Math.Abs(TextBox14.Text - TextBox13.Text)
                    End If
                End If
                TextBox8.Text = Chart1.Series(0).Points(result.PointIndex).XValue.ToString("F")
                TextBox9.Text = Chart1.Series(0).Points(result.PointIndex).YValues(0).ToString("F")
                Chart1.Series(0).Points(result.PointIndex).MarkerStyle = DataVisualization.Charting.MarkerStyle.Cross
                If mark_point2 <> -1 And mark_point2 <> result.PointIndex Then
                    Chart1.Series(0).Points(mark_point2).MarkerStyle = DataVisualization.Charting.MarkerStyle.None
                End If
                mark_point2 = result.PointIndex

            End If
            ' Absolute X and Y differences between the markers, taken from the text of their
            ' boxes.
            TextBox10.Text = Math.Abs(TextBox6.Text - TextBox8.Text)
            TextBox11.Text = Math.Abs(TextBox7.Text - TextBox9.Text)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Calibration mode stores the next sweep in cal_dt; zero span is cleared because only
    ''' timer_dbm fills cal_dt.
    ''' </summary>
    Private Sub RadioButton4_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked Then
            cal_on = 1
            CheckBox1.Checked = False
        Else
            cal_on = 0
        End If
    End Sub

    ''' <summary>
    ''' Normalize mode shifts each point by its stored calibration reading; zero span is cleared
    ''' because only timer_dbm applies that shift.
    ''' </summary>
    Private Sub RadioButton5_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles RadioButton5.CheckedChanged
        If RadioButton5.Checked Then
            nor_on = 1
            CheckBox1.Checked = False
        Else
            nor_on = 0
        End If
    End Sub

    Private Sub Button9_Click(sender As System.Object, e As System.EventArgs) Handles Button9.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Chooses start_zero or start_dbm when a run starts, and timer_zero or timer_dbm on each tick.
    ''' </summary>
    Private Sub CheckBox1_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles CheckBox1.CheckedChanged
        If CheckBox1.Checked = True Then
            zero_on = 1
        Else
            zero_on = 0

        End If

    End Sub

    ''' <summary>
    ''' Writes one "x,y" line for each chart point, with X in the unit or ms it was plotted in and Y
    ''' in dBm as displayed.
    ''' </summary>
    Private Sub Button8_Click(sender As System.Object, e As System.EventArgs) Handles Button8.Click
        SaveFileDialog1.Title = "データ保存ファイルを指定"
        Dim file_path As String

        If SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            file_path = SaveFileDialog1.FileName
        Else
            Exit Sub
        End If

        Dim sw As System.IO.StreamWriter = Nothing
        Dim pt_cnt As Integer
        Dim i As Integer
        Dim x_val As Double
        Dim y_val As Double
        Try
            sw = New System.IO.StreamWriter(file_path)
            pt_cnt = Chart1.Series(0).Points.Count()
            For i = 0 To pt_cnt - 1
                x_val = Chart1.Series(0).Points(i).XValue
                y_val = Chart1.Series(0).Points(i).YValues(0)
                sw.Write(x_val.ToString + "," + y_val.ToString)
                sw.WriteLine()
            Next
            sw.Close()
        Catch ex As Exception
            ' The writer is closed here too. Closing writes what is left, so its error is ignored.
            Try
                If sw IsNot Nothing Then sw.Close()
            Catch
            End Try
            MsgBox("保存に失敗しました")
        End Try

    End Sub

    Private Sub Label12_Click(sender As System.Object, e As System.EventArgs) Handles Label12.Click

    End Sub

End Class
