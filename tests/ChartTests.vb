' The markers, set by a click on the trace.
Public Class ChartTests

    <Fact>
    Sub ClickOnTheTraceSetsTheMarkers()
        Using form As Form1 = ShowForm()
            Dim points As DataPointCollection = form.Chart1.Series(0).Points
            points.Clear()
            points.AddXY(10, -20)
            points.AddXY(20, -6)
            points.AddXY(30, 0)
            ' Turns a data value into its pixel through the chart's own PixelOf and clicks there
            ' with the left button, so the click lands on the drawn point, well within the 5-pixel
            ' hit radius.
            Dim click = Sub(x As Double, y As Double)
                            Dim pixel As Drawing.PointF = form.Chart1.PixelOf(x, y)
                            Raise(form.Chart1, "OnMouseClick", New MouseEventArgs(MouseButtons.Left, 1, CInt(pixel.X), CInt(pixel.Y), 0))
                        End Sub
            click(10, -20)
            click(10, -20)
            Assert.Equal({"10.00", "-20.00", "1.22"}, {form.TextBox6.Text, form.TextBox7.Text, form.TextBox14.Text})
            Assert.Equal(MarkerStyle.Circle, points(0).MarkerStyle)

            ' With RadioButton8 checked, a click sets the cross marker. Its values go to TextBox8
            ' and TextBox9, and TextBox10 and TextBox11 show the distance from the circle: 20 − 10
            ' = 10 and −6 − (−20) = 14.
            form.RadioButton8.Checked = True
            click(20, -6)
            Assert.Equal({"20.00", "-6.00", "3.01"}, {form.TextBox8.Text, form.TextBox9.Text, form.TextBox13.Text})
            Assert.Equal({"10", "14", "1.79"}, {form.TextBox10.Text, form.TextBox11.Text, form.TextBox5.Text})
            Assert.Equal(MarkerStyle.Cross, points(1).MarkerStyle)

            ' Back on RadioButton7, the circle moves from point 0 to point 2, leaving point 0
            ' unmarked. The distances become 30 − 20 = 10 and 0 − (−6) = 6, so the sign of the
            ' difference does not show.
            form.RadioButton7.Checked = True
            click(30, 0)
            Assert.Equal({"30.00", "0.00", "∞", "10", "6"}, {form.TextBox6.Text, form.TextBox7.Text, form.TextBox14.Text, form.TextBox10.Text, form.TextBox11.Text})
            Assert.Equal(New MarkerStyle() {MarkerStyle.None, MarkerStyle.Cross, MarkerStyle.Circle}, points.Select(Function(p) p.MarkerStyle).ToArray())

            ' (15, −60) is far from every point of the trace in pixels, so the hit test finds
            ' nothing and the texts and markers stay as they were.
            click(15, -60)
            Assert.Equal({"30.00", "0.00", "∞"}, {form.TextBox6.Text, form.TextBox7.Text, form.TextBox14.Text})
            Assert.Equal(New MarkerStyle() {MarkerStyle.None, MarkerStyle.Cross, MarkerStyle.Circle}, points.Select(Function(p) p.MarkerStyle).ToArray())

            ' A new sweep of two points: the circle's old index, 2, is gone with the old points.
            form.ComboBox1.SelectedIndex = form.ComboBox1.Items.Add("/dev/ttyACM0")
            ' A step of 120 over 0–160 gives two points, at 0 and 120, and the first point of a
            ' sweep lies at −80, so click(0, −80) hits it. The distance to the cross left at 20 is
            ' shown as 20.
            form.NumericUpDown1.Value = 120
            Using New Device()
                Sweep(form)
            End Using
            click(0, -80)
            Assert.Equal({"0.00", "20"}, {form.TextBox6.Text, form.TextBox10.Text})
            Assert.Equal(MarkerStyle.Circle, points(0).MarkerStyle)
        End Using
    End Sub

End Class
