' A window that samples the amplifier temperature on a timer, smooths it with a five-sample moving
' average, and plots it as a spline whose points are colored against two warning thresholds. Each
' TimerGetData tick passes a reading to AddTemperatureData, which trims the windowed dictionary
' temperatures, updates the caption and label, stores the value in both temperatures and the
' longer-lived temperaturesAll, and redraws through UpdateChart. TimerHousekeeping separately
' prunes temperaturesAll and caps the raw sample list. A change to numHistory is debounced by
' TimerNumChanged, after which ExecuteNumChange refills temperatures from temperaturesAll and
' rebuilds the axis and title. initOK holds back the resize, move and history-change handlers
' until temp_Load has finished.
Imports System.Windows.Forms.DataVisualization.Charting
Public Class temp
    ''' <summary>
    ''' Keys are the times readings were taken, and the values are smoothed readings in the active
    ''' unit. ExecuteNumChange can refill it with older entries from temperaturesAll.
    ''' </summary>
    Public temperatures As New Dictionary(Of DateTime, Double) ' Store temperature history for the selected time span
    ''' <summary>
    ''' Set only at the end of temp_Load, so the Move and Resize events raised while the window is
    ''' restored and laid out do not save the position again.
    ''' </summary>
    Public initOK As Boolean
    Private histMinutesTimespan As TimeSpan
    ''' <summary>
    ''' Raw setting strings. The Double fields below hold the thresholds UpdateChart compares
    ''' against, already converted to the display unit.
    ''' </summary>
    Dim tempwarninghigh As String
    Dim tempwarningmed As String
    Dim tempwarninghighDbl As Double
    Dim tempwarningmedDbl As Double
    ''' <summary>
    ''' Kept for histMinutesTimespanAll (121 minutes) regardless of the chosen window, so that
    ''' widening the window can show data gathered earlier.
    ''' </summary>
    Dim temperaturesAll As New Dictionary(Of DateTime, Double)
    ''' <summary>
    ''' Seconds between X axis labels, because ConfigureChart sets the axis IntervalType to Seconds.
    ''' </summary>
    Dim xAxisIntervall As Double
    Dim histMinutes As Double
    ''' <summary>
    ''' Start of the current sweep. TimerGetData_Tick moves the chart window forward once
    ''' histMinutes have passed since this time.
    ''' </summary>
    Dim startTime As DateTime
    Dim startTimeChart As DateTime
    Dim histMinutesTimespanAll As TimeSpan
    ''' <summary>
    ''' Unsmoothed readings. Only the last five affect the moving average, and housekeeping trims
    ''' the list to the newest 20.
    ''' </summary>
    Dim rawTemperatures As New List(Of Double)
    Private Sub temp_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        DarkModeHelper.UseImmersiveDarkMode(Me.Handle, True)
        'Places this window
        Main1.appLogger.writeDebug("Temp: Restore position and size", LogLevel.Debug)
        ' Runs before initOK is set, so the Move and Resize events this raises do not write the
        ' position back.
        Main1.RestorePosition(Me, "GeminiMultiControl")
        ' If numHistory.Value gets changed this form needs to be refreshed
        AddHandler numHistory.KeyDown, AddressOf numHistory_KeyDown
        MenuStrip1.Renderer = New helper.MyRenderer()
        PositionNum()
        ' Fixed retention for temperaturesAll, independent of the minutes chosen in numHistory.
        histMinutesTimespanAll = TimeSpan.FromMinutes(121)
        ' Read history minutes from the settings
        Dim historySetting As String = GetSetting("GeminiMultiControl", "Amplifier", "TempHistoryMinutes", "")
        ' An empty or "0" setting gives 10 minutes. A non-numeric or out-of-range value throws on
        ' assignment and also falls back to 10 in the Catch.
        If historySetting = "" Or historySetting = "0" Then
            numHistory.Value = 10
        Else
            Try
                numHistory.Value = CDbl(historySetting)
            Catch ex As Exception
                numHistory.Value = 10
            End Try
        End If
        ' histMinutes must be set before setXAxisIntervall and ConfigureChart, which both read it.
        histMinutes = CDbl(numHistory.Value)
        Main1.appLogger.writeDebug("Temp: Get minutes for temp history: " & histMinutes, LogLevel.Debug)
        If histMinutes = 1 Then
            LabMinutes.Text = "minute"
        Else
            LabMinutes.Text = "minutes"
        End If
        Main1.appLogger.writeDebug("Temp: Set X-Axis interfall for  " & histMinutes & " minutes", LogLevel.Debug)
        setXAxisIntervall(histMinutes)
        Main1.appLogger.writeDebug("Temp: Set time span for " & histMinutes & " minutes", LogLevel.Debug)
        histMinutesTimespan = TimeSpan.FromMinutes(histMinutes)
        If GetSetting("GeminiMultiControl", "General", "TempOnTop", "") = "1" Then
            Me.TopMost = True
            OnTopMenuitem.ForeColor = Color.LightSkyBlue
        Else
            Me.TopMost = False
            OnTopMenuitem.ForeColor = Color.Gainsboro
        End If
        Main1.appLogger.writeDebug("Temp: Read setting on top: " & Me.TopMost, LogLevel.Debug)
        If GetSetting("GeminiMultiControl", "Amplifier", "TempAutostart", "") = "1" Then
            AutostartMenuItem.ForeColor = Color.LightSkyBlue
            Main1.appLogger.writeDebug("Temp: Read setting for autostart: true", LogLevel.Debug)
        Else
            AutostartMenuItem.ForeColor = Color.Gainsboro
            Main1.appLogger.writeDebug("Temp: Read setting for autostart: false", LogLevel.Debug)
        End If

        ' The form stays hidden while the chart is built and is shown again at the end of Load.
        Me.Visible = False
        Main1.appLogger.writeDebug("Temp: starting read timer", LogLevel.Debug)
        startTime = DateTime.Now
        TimerGetData.Start()
        TimerHousekeeping.Start()
        Main1.appLogger.writeDebug("Temp: configure chart ", LogLevel.Debug)
        ' Depends on xAxisIntervall and histMinutes having been set above.
        ConfigureChart()
        Chart1.Dock = DockStyle.Fill
        Chart1.BackColor = Color.Black
        Chart1.ChartAreas(0).BackColor = ColorTranslator.FromHtml("#373737")
        ' Get warning settings for PA Temp
        tempwarninghigh = GetSetting("GeminiMultiControl", "Amplifier", "TempWarnHigh", "")
        tempwarningmed = GetSetting("GeminiMultiControl", "Amplifier", "TempWarnMed", "")
        Main1.appLogger.writeDebug("Temp: read settings - temp warning high=" & tempwarninghigh, LogLevel.Debug)
        Main1.appLogger.writeDebug("Temp: read settings - temp warning med=" & tempwarningmed, LogLevel.Debug)
        ' An empty setting falls back to 65 and 61. Settings and defaults are in Celsius; with
        ' Fahrenheit in use they are converted below, as the chart's readings are.
        If tempwarninghigh = "" Then
            tempwarninghighDbl = 65
        Else
            tempwarninghighDbl = CDbl(tempwarninghigh)
        End If
        If tempwarningmed = "" Then
            tempwarningmedDbl = 61
        Else
            tempwarningmedDbl = CDbl(tempwarningmed)
        End If
        If Main1.useFahrenheit Then
            tempwarninghighDbl = helper.CelsiusToFahrenheit(tempwarninghighDbl)
            tempwarningmedDbl = helper.CelsiusToFahrenheit(tempwarningmedDbl)
        End If
        Main1.appLogger.writeDebug("Temp: use settings - temp warning high=" & tempwarninghighDbl, LogLevel.Debug)
        Main1.appLogger.writeDebug("Temp: use settings - temp warning med=" & tempwarningmedDbl, LogLevel.Debug)
        Main1.appLogger.writeDebug("Temp: update chart ", LogLevel.Debug)
        lblCurrTemp.Text = "---"
        PositionLabel()
        ' Set before the first UpdateChart so that later resizes and history changes are handled.
        initOK = True
        UpdateChart()
        Me.Visible = True

    End Sub
    ''' <summary>
    ''' Replaces every series with one spline series and fixes the X axis to the span from now to
    ''' now plus histMinutes, using OA dates to match the X values UpdateChart writes. The Y axis
    ''' has a fixed range: 10 to 70 in Celsius, 50 to 160 in Fahrenheit. SetTitle runs at the end,
    ''' so Chart1.Titles(0) exists for ResizeLabel.
    ''' </summary>
    Public Sub ConfigureChart()
        Main1.appLogger.writeDebug("Temp: configure chart entry ", LogLevel.Debug)
        Chart1.Series.Clear()

        ' Create a new chart series
        Dim series As New Series("Temp in C")
        series.ChartType = SeriesChartType.Line
        series.BorderWidth = 2
        series.XValueType = ChartValueType.DateTime
        ' This overrides the Line type set above, so the series is drawn as a spline.
        series.ChartType = SeriesChartType.Spline
        ' Remove series name from legend
        series.IsVisibleInLegend = False
        ' Add the series to the chart
        Chart1.Series.Add(series)

        ' Configure X axis to show time
        Chart1.ChartAreas(0).AxisX.LabelStyle.Format = "HH:mm:ss"
        Chart1.ChartAreas(0).AxisX.IntervalType = DateTimeIntervalType.Seconds
        Chart1.ChartAreas(0).AxisX.Interval = xAxisIntervall
        Chart1.ChartAreas(0).AxisX.MajorGrid.LineColor = Color.Gray
        Chart1.ChartAreas(0).AxisY.MajorGrid.LineColor = Color.Gray

        ' Adjust chart Y axis, X axis automatically adjusted with chart
        If Main1.useFahrenheit Then
            Chart1.ChartAreas(0).AxisY.Minimum = 50 ' Set the minimum for a better visualization
            Chart1.ChartAreas(0).AxisY.Maximum = 160
        Else
            Chart1.ChartAreas(0).AxisY.Minimum = 10 ' Set the minimum 
            Chart1.ChartAreas(0).AxisY.Maximum = 70
        End If
        ' Color stuff
        Chart1.ChartAreas(0).AxisY.LabelStyle.ForeColor = Color.LightGray
        Chart1.ChartAreas(0).AxisX.LabelStyle.ForeColor = Color.Gray
        ' Set up chart ot of the box
        Dim chartStart As DateTime = DateTime.Now
        ' The sweep starts now, and startTimeChart records it for ResetXAxis.
        Chart1.ChartAreas(0).AxisX.Minimum = chartStart.ToOADate()
        Chart1.ChartAreas(0).AxisX.Maximum = chartStart.AddMinutes(histMinutes).ToOADate()
        startTimeChart = chartStart
        ' Set Title of chart
        SetTitle()
        Main1.appLogger.writeDebug("Temp: configure chart finished - ready for business ", LogLevel.Debug)
    End Sub
    ''' <summary>
    ''' Builds the title from histMinutes, using the singular form only when the value is exactly 1.
    ''' It is called again after each history change.
    ''' </summary>
    Private Sub SetTitle()
        ' Clear existing title
        Chart1.Titles.Clear()

        Dim titleText As String

        ' Add a new title
        If histMinutes = 1 Then ' Singular if history is set to 1 min
            titleText = "PA Temp - Last " & histMinutes & " minute"
        Else
            titleText = "PA Temp - Last " & histMinutes & " minutes"
        End If

        Dim title As New Title(titleText)
        title.ForeColor = ColorTranslator.FromHtml("#87cefa")
        title.Font = New Font("Arial", 13, FontStyle.Bold)
        Chart1.Titles.Add(title)
    End Sub
    ''' <summary>
    ''' Feeds the reading in whichever unit is active, so the stored values, the thresholds and the
    ''' Y range all use the same unit. Once histMinutes have elapsed, the axis jumps to begin at
    ''' now. For example, with 10 minutes the view shows 12:00 to 12:10 and then 12:10 to 12:20.
    ''' Points from the previous sweep fall left of the new minimum and are not drawn.
    ''' </summary>
    Private Sub TimerGetData_Tick(sender As Object, e As EventArgs) Handles TimerGetData.Tick
        ' Receive new temperature data
        Try
            If Main1.useFahrenheit Then
                AddTemperatureData(GeminiInterface.gem.Tempfahrenheit)
            Else
                AddTemperatureData(GeminiInterface.gem.tempdouble)
            End If
            If (DateTime.Now - startTime).TotalMinutes >= histMinutes Then
                ' Reset the graph if histMinutes have elapsed
                startTime = DateTime.Now
                startTimeChart = startTime
                ResetXAxis(startTimeChart)
            End If
        Catch ex As Exception
            Main1.appLogger.writeDebug("Temp: TimerGetData - EXCEPTION: " & ex.Message, LogLevel.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Prunes the window, smooths the new reading, shows it in the caption and label, stores it in
    ''' both dictionaries under the current time, and redraws the chart.
    ''' </summary>
    Public Sub AddTemperatureData(currentTemperature As Double)
        Dim currentTime As DateTime = DateTime.Now
        Dim cutoff As DateTime = currentTime.Subtract(histMinutesTimespan)
        ' Keys are collected first and removed in a second loop, because removing from a
        ' Dictionary while enumerating its Keys throws InvalidOperationException.
        Dim keysToRemove As New List(Of DateTime)()
        ' Remove older entries
        For Each timestamp In temperatures.Keys
            If timestamp < cutoff Then
                keysToRemove.Add(timestamp)
            End If
        Next
        For Each key In keysToRemove
            temperatures.Remove(key)
        Next
        ' Do some smooting of the value
        ' Collect the raw temperature value
        rawTemperatures.Add(currentTemperature)
        ' Calculate the moving average
        Dim smoothedTemperature As Double = CalculateMovingAverage(rawTemperatures, 5).Last()

        ' Refresh the title
        If Main1.useFahrenheit Then
            Me.Text = "PA Temp " & Math.Round(smoothedTemperature, 1).ToString("F1") & "° F"
            lblCurrTemp.Text = Math.Round(smoothedTemperature, 1).ToString("F1") & "° F"
        Else
            Me.Text = "PA Temp " & Math.Round(smoothedTemperature, 1).ToString("F1") & "° C"
            lblCurrTemp.Text = Math.Round(smoothedTemperature, 1).ToString("F1") & "° C"
        End If
        ' Save smothed current temperature in observed list
        temperatures(currentTime) = smoothedTemperature
        ' Save smothed current temperature in history list
        temperaturesAll(currentTime) = smoothedTemperature
        ' Update the chart with the new data
        UpdateChart()
    End Sub
    Private Sub TimerHousekeeping_Tick(sender As Object, e As EventArgs) Handles TimerHousekeeping.Tick
        removeOldEntriesAll()
    End Sub
    ''' <summary>
    ''' Uses the same two-pass removal as AddTemperatureData, with the fixed 121-minute cutoff. It
    ''' then trims rawTemperatures to its newest 20 entries. For example, 35 entries give
    ''' RemoveRange(0, 15). Because the average uses only five values, this trim does not change the
    ''' smoothed results.
    ''' </summary>
    Private Sub removeOldEntriesAll()
        Dim currentTime As DateTime = DateTime.Now
        Dim cutoff As DateTime = currentTime.Subtract(histMinutesTimespanAll)
        Dim keysToRemove As New List(Of DateTime)()
        ' Remove older entries
        For Each timestamp In temperaturesAll.Keys
            If timestamp < cutoff Then
                keysToRemove.Add(timestamp)
            End If
        Next
        For Each key In keysToRemove
            temperaturesAll.Remove(key)
        Next
        Main1.appLogger.writeDebug("Temp: removing old values (older then 120 mins) from temperaturesAll: " & keysToRemove.Count & " Keeping: " & temperaturesAll.Count, LogLevel.Debug)
        'Housekeeping List for smooting code
        Dim ListCount As Double = rawTemperatures.Count
        ' Remove entries older than n but keep at least one entry
        If rawTemperatures.Count = 0 Then
            'Keep Housekeeping List for smooting code at least one entry
        ElseIf rawTemperatures.Count > 20 Then
            rawTemperatures.RemoveRange(0, rawTemperatures.Count - 20)
        Else
            ' Do nothig...
        End If

    End Sub
    ''' <summary>
    ''' Rebuilds every point on each call. Entries are sorted by time because refilling from
    ''' temperaturesAll leaves the dictionary out of time order. Comparisons are strictly greater
    ''' than. With the defaults of 65 and 61, a value of 61.0 is green, 61.1 is yellow, 65.0 is
    ''' yellow and 65.1 is red.
    ''' </summary>
    Private Sub UpdateChart()
        ' Order the dictionary by key
        Dim sortedDictionary = temperatures.OrderBy(Function(entry) entry.Key).Select(Function(entry) entry)

        ' Assumes ConfigureChart has already created series 0.
        Dim series As Series = Chart1.Series(0)
        series.Points.Clear()

        ' Iterate through the sorted dictionary and add points to the series
        For Each entry In sortedDictionary
            Dim dp As New DataPoint()
            dp.SetValueXY(entry.Key.ToOADate(), entry.Value) ' Set X and Y values

            ' Set the color based on the Y value
            If entry.Value > tempwarninghighDbl Then
                dp.Color = Color.Red
            ElseIf entry.Value > tempwarningmedDbl Then
                dp.Color = Color.Yellow
            Else
                dp.Color = Color.LimeGreen
            End If

            series.Points.Add(dp)
        Next
        ' Trigger a chart update
        Chart1.Invalidate()
        Chart1.Update()

    End Sub
    ''' <summary>
    ''' Skipped until Load completes. Saves the position, then moves the label and spinner and picks
    ''' font sizes for the new size.
    ''' </summary>
    Private Sub temp_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
        If initOK = True Then
            Main1.SavePosition(Me, "GeminiMultiControl")
            PositionLabel()
            PositionNum()
            ResizeLabel()
            RedrawGrid()
        End If

    End Sub
    Private Sub temp_Move(sender As Object, e As EventArgs) Handles MyBase.Move
        If initOK = True Then
            Main1.SavePosition(Me, "GeminiMultiControl")
        End If
    End Sub
    Private Sub ResizeLabel()
        ' Int16 holds the form's pixel size here. Below 405 pixels wide or 300 pixels high, either
        ' dimension alone switches to the small fonts.
        Dim currwidth As Int16 = Me.Width
        Dim currheight As Int16 = Me.Height
        If currwidth < 405 Or currheight < 300 Then 'Size to small to show labels and grind
            lblCurrTemp.Font = New Font("Arial", 10, FontStyle.Bold)
            ' Titles(0) exists because SetTitle runs in ConfigureChart before initOK allows this
            ' path.
            Chart1.Titles(0).Font = New Font("Arial", 11, FontStyle.Bold)
        Else
            lblCurrTemp.Font = New Font("Arial", 14, FontStyle.Bold)
            Chart1.Titles(0).Font = New Font("Arial", 15, FontStyle.Bold)
        End If

    End Sub
    Private Sub RedrawGrid()
    End Sub
    Private Sub PositionLabel()
        Dim currTempLabel As Label = Me.Controls.Item("LblCurrTemp")
        ' Places the label 20 pixels left of the horizontal centre at a fixed height. A form 600
        ' pixels wide gives x = 280.
        lblCurrTemp.Location = New Point((Me.Width / 2) - 20, 80)
    End Sub
    Private Sub PositionNum()
        ' Both controls are kept at fixed offsets from the right edge of the form.
        numHistory.Location = New Point(Me.Width - 120, 5)
        LabMinutes.Location = New Point(Me.Width - 65, 7)
    End Sub
    ''' <summary>
    ''' Trailing average. Index i averages values from Max(0, i - period + 1) through i, so the
    ''' early entries use fewer values. An empty list returns an empty list. AddTemperatureData
    ''' always adds a value first, so its .Last() call has an element to read.
    ''' </summary>
    Private Function CalculateMovingAverage(values As List(Of Double), period As Integer) As List(Of Double)
        Dim movingAverage As New List(Of Double)

        For i As Integer = 0 To values.Count - 1
            Dim startIndex As Integer = Math.Max(0, i - period + 1)
            Dim sum As Double = 0
            Dim count As Integer = 0

            For j As Integer = startIndex To i
                sum += values(j)
                count += 1
            Next

            Dim average As Double = sum / count
            movingAverage.Add(average)
        Next

        Return movingAverage
    End Function
    Private Sub TimerNumChanged_Tick(sender As Object, e As EventArgs) Handles TimerNumChanged.Tick
        ' Stopped first so that each quiet period after edits produces exactly one
        ' ExecuteNumChange.
        TimerNumChanged.Stop()
        ExecuteNumChange()
    End Sub
    ''' <summary>
    ''' Restarting the timer on every change means only the last of a quick series of edits is
    ''' applied, once the spinner has been idle for one timer interval.
    ''' </summary>
    Private Sub numHistory_ValueChanged(sender As Object, e As EventArgs) Handles numHistory.ValueChanged
        ' Stop if started before
        TimerNumChanged.Stop()
        ' Restart the timer
        TimerNumChanged.Start()
    End Sub
    ''' <summary>
    ''' Order matters here. TimerGetData is stopped while the window is rebuilt, temperatures is
    ''' refilled from every entry in temperaturesAll, and the axis keeps its current sweep start
    ''' while its end moves to start plus the new span. Entries older than the new window stay in
    ''' temperatures until the next AddTemperatureData prunes them.
    ''' </summary>
    Private Sub ExecuteNumChange()
        If initOK Then
            ' Save history minutes on change of time span
            SaveSetting("GeminiMultiControl", "Amplifier", "TempHistoryMinutes", numHistory.Value)
            histMinutes = CDbl(numHistory.Value)
            histMinutesTimespan = TimeSpan.FromMinutes(histMinutes)
            setXAxisIntervall(histMinutes)
            If histMinutes = 1 Then
                LabMinutes.Text = "minute"
            Else
                LabMinutes.Text = "minutes"
            End If
            ' Stop the timer to avoid updating the chart that is going to be reset
            TimerGetData.Stop()
            ' Update current dictionary history time stamps
            For Each entry In temperaturesAll
                temperatures(entry.Key) = (entry.Value)
            Next
            ' Set tick interval
            Chart1.ChartAreas(0).AxisX.Interval = xAxisIntervall
            ' Reset chart
            ResetXAxis(startTimeChart)
            UpdateChart()
            ' Update the title
            SetTitle()
            ' Restart the timer
            TimerGetData.Start()
        End If
    End Sub
    ''' <summary>
    ''' Maps the window length in minutes to a label spacing in seconds. 1 gives 5, 2 gives 10, and
    ''' 3 to 5 give 30. Larger values use Math.Round(val/10)*60, so 10 gives 60, 6 gives 60 and 25
    ''' gives 120, because banker's rounding turns 2.5 into 2.
    ''' </summary>
    Private Sub setXAxisIntervall(val As Object)
        If val = 1 Then
            xAxisIntervall = 5
        ElseIf val = 2 Then
            xAxisIntervall = 10
        ElseIf val <= 5 Then
            xAxisIntervall = 30
        Else
            Dim tenth As Int16 = CInt(Math.Round(val / 10))
            xAxisIntervall = tenth * 60
        End If
    End Sub
    Private Sub numHistory_KeyDown(sender As Object, e As KeyEventArgs)
        ' Enter restarts the debounce even when the value has not changed. SuppressKeyPress keeps
        ' the Enter key from being passed on as a KeyPress.
        If e.KeyCode = Keys.Enter Then
            ' Execute the ValueChanged method
            Me.numHistory_ValueChanged(sender, EventArgs.Empty)
            ' Suppress the KeyDown event
            e.SuppressKeyPress = True
        End If
    End Sub
    Private Sub OnTopMenuitem_Click_1(sender As Object, e As EventArgs) Handles OnTopMenuitem.Click
        ' The current TopMost state decides the new state. Turning it off stores an empty string,
        ' which Load reads as off because only "1" means on.
        If TopMost = True Then
            'Remove entry 
            SaveSetting("GeminiMultiControl", "General", "TempOnTop", "")
            Me.TopMost = False
            OnTopMenuitem.ForeColor = Color.Gainsboro
        Else
            ' Set entry for on top
            SaveSetting("GeminiMultiControl", "General", "TempOnTop", "1")
            Me.TopMost = True
            OnTopMenuitem.ForeColor = Color.LightSkyBlue
        End If
    End Sub
    ''' <summary>
    ''' Moves the visible X range to run from starttime through starttime plus the current span, as
    ''' OA dates. starttime is bound late, so it must be a DateTime at run time.
    ''' </summary>
    Private Sub ResetXAxis(starttime As Object)
        With Chart1.ChartAreas(0).AxisX
            .Minimum = starttime.ToOADate()
            .Maximum = starttime.AddMinutes(histMinutesTimespan.TotalMinutes).ToOADate()
        End With
        Chart1.ResetAutoValues()
        Chart1.ChartAreas(0).RecalculateAxesScale()
        Chart1.Update()

        ' Ensure the chart updates
        Chart1.Invalidate()
        Chart1.Update()

    End Sub
    Private Sub AddAnnotation(time As DateTime, value As Double)
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs)
        ' Starts the axis at the current time without changing startTime, so the sweep check in
        ' TimerGetData_Tick still counts from the old start.
        Dim time As DateTime = DateTime.Now
        ResetXAxis(time)
    End Sub


    Private Sub AutostartMenuItem_Click(sender As Object, e As EventArgs) Handles AutostartMenuItem.Click
        ' The stored setting, not the menu colour, decides which way the toggle goes.
        If GetSetting("GeminiMultiControl", "Amplifier", "TempAutostart", "") = "1" Then
            'Remove entry 
            SaveSetting("GeminiMultiControl", "Amplifier", "TempAutostart", "")
            AutostartMenuItem.ForeColor = Color.Gainsboro
        Else
            ' Set entry for autostart
            SaveSetting("GeminiMultiControl", "Amplifier", "TempAutostart", "1")
            AutostartMenuItem.ForeColor = Color.LightSkyBlue
        End If
    End Sub

End Class
