' Stand-in for the Calendar day-view control (Calendar.DayView, Calendar.Appointment, Calendar.DrawTool,
' Calendar.ResolveAppointmentsEventArgs), which is not available here. Written from DOCTOR's calls
' only: a day view showing DaysToShow days from StartDate, one row per half hour (HalfHourHeight
' pixels) from StartHour on, that asks its owner for the appointments of those days through
' ResolveAppointments each time it paints and draws them in their hours with their titles and colours.
Namespace Global.Calendar

    Public Class Appointment
        Public Property StartDate As Date
        Public Property EndDate As Date
        Public Property Title As String = ""
        Public Property Color As Color = Color.White
        Public Property BorderColor As Color = Color.Blue
        ''' <summary>Kept for the callers; the view never moves or edits an appointment.</summary>
        Public Property Locked As Boolean
    End Class

    Public Class ResolveAppointmentsEventArgs
        Inherits EventArgs

        Public Sub New(ByVal start As Date, ByVal [end] As Date)
            StartDate = start
            EndDate = [end]
        End Sub

        Public ReadOnly Property StartDate As Date
        Public ReadOnly Property EndDate As Date
        ''' <summary>The owner hands back the appointments to show here.</summary>
        Public Property Appointments As New List(Of Appointment)
    End Class

    ''' <summary>The tool the view is used with; kept for the designer, the view only shows.</summary>
    Public Class DrawTool
        Public Property DayView As DayView
    End Class

    Public Class DayView
        Inherits Control

        Public Enum AppHeightDrawMode
            TrueHeightAll
        End Enum

        Public Event ResolveAppointments(ByVal sender As Object, ByVal args As ResolveAppointmentsEventArgs)

        Private Const HourLabelWidth As Integer = 56
        Private ReadOnly scroll As New VScrollBar With {.Dock = DockStyle.Right, .Minimum = 0, .Maximum = 47, .SmallChange = 1}
        Private _startDate As Date = Date.Today
        Private _daysToShow As Integer = 1
        Private _halfHourHeight As Integer = 18

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = Color.White
            Controls.Add(scroll)
            AddHandler scroll.ValueChanged, Sub(s, e) Invalidate()
        End Sub

        Public Property ActiveTool As DrawTool
        Public Property AllowInplaceEditing As Boolean
        Public Property AllowNew As Boolean
        Public Property AppHeightMode As AppHeightDrawMode
        Public Property SelectionStart As Date
        Public Property SelectionEnd As Date
        ''' <summary>When True a short appointment is drawn at least one half hour high.</summary>
        Public Property MinHalfHourApp As Boolean
        ''' <summary>When True every appointment gets a frame in its BorderColor, not only its left bar.</summary>
        Public Property DrawAllAppBorder As Boolean
        Public Property AmPmDisplay As Boolean
        Public Property WorkingHourStart As Integer = 8
        Public Property WorkingMinuteStart As Integer
        Public Property WorkingHourEnd As Integer = 18
        Public Property WorkingMinuteEnd As Integer

        ''' <summary>The first day shown (its date part).</summary>
        Public Property StartDate As Date
            Get
                Return _startDate
            End Get
            Set(ByVal value As Date)
                _startDate = value.Date
                Invalidate()
            End Set
        End Property

        Public Property DaysToShow As Integer
            Get
                Return _daysToShow
            End Get
            Set(ByVal value As Integer)
                _daysToShow = Math.Max(1, value)
                Invalidate()
            End Set
        End Property

        Public Property HalfHourHeight As Integer
            Get
                Return _halfHourHeight
            End Get
            Set(ByVal value As Integer)
                _halfHourHeight = Math.Max(4, value)
                Invalidate()
            End Set
        End Property

        ''' <summary>The hour shown at the top of the view (the scroll position).</summary>
        Public Property StartHour As Integer
            Get
                Return scroll.Value \ 2
            End Get
            Set(ByVal value As Integer)
                scroll.Value = Math.Max(0, Math.Min(23, value)) * 2
            End Set
        End Property

        Private ReadOnly Property HeaderHeight As Integer
            Get
                Return Font.Height + 8
            End Get
        End Property

        ''' <summary>Vertical position of a time of day in the client area.</summary>
        Private Function TimeY(ByVal t As TimeSpan) As Integer
            Return HeaderHeight + CInt((t.TotalMinutes / 30.0 - scroll.Value) * HalfHourHeight)
        End Function

        Protected Overrides Sub OnMouseWheel(ByVal e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            scroll.Value = Math.Max(scroll.Minimum, Math.Min(scroll.Maximum, scroll.Value - Math.Sign(e.Delta) * 2))
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim area As Integer = ClientSize.Width - scroll.Width - HourLabelWidth
            Dim dayWidth As Single = CSng(area) / DaysToShow
            Dim workStart As New TimeSpan(WorkingHourStart, WorkingMinuteStart, 0)
            Dim workEnd As New TimeSpan(WorkingHourEnd, WorkingMinuteEnd, 0)
            ' One page of the scroll bar is what fits, so the last page ends at midnight.
            scroll.LargeChange = Math.Max(1, (ClientSize.Height - HeaderHeight) \ HalfHourHeight)

            ' Half-hour rows: working hours on white, the rest shaded; hour labels on the left.
            For h As Integer = scroll.Value To 47
                Dim t As TimeSpan = TimeSpan.FromMinutes(h * 30)
                Dim y As Integer = TimeY(t)
                If y > ClientSize.Height Then Exit For
                Dim shade As Color = If(t >= workStart AndAlso t < workEnd, Color.White, Color.FromArgb(230, 237, 247))
                Using b As New SolidBrush(shade)
                    g.FillRectangle(b, HourLabelWidth, y, area, HalfHourHeight)
                End Using
                g.DrawLine(If(h Mod 2 = 0, Pens.DarkGray, Pens.Gainsboro), HourLabelWidth, y, HourLabelWidth + area, y)
                If h Mod 2 = 0 Then
                    Dim label As String = If(AmPmDisplay, Date.Today.Add(t).ToString("h tt"), t.ToString("hh\:mm"))
                    g.DrawString(label, Font, Brushes.Black, 2, y)
                End If
            Next

            ' Day headers and the lines between days.
            g.FillRectangle(SystemBrushes.Control, 0, 0, ClientSize.Width, HeaderHeight)
            For d As Integer = 0 To DaysToShow - 1
                Dim x As Single = HourLabelWidth + d * dayWidth
                Dim day As Date = StartDate.AddDays(d)
                Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    g.DrawString(day.ToString("ddd dd MMM"), Font, If(day = Date.Today, Brushes.DarkBlue, Brushes.Black), New RectangleF(x, 0, dayWidth, HeaderHeight), sf)
                End Using
                g.DrawLine(Pens.DarkGray, x, 0, x, ClientSize.Height)
            Next

            ' Ask the owner for the appointments of the days shown and draw them.
            Dim args As New ResolveAppointmentsEventArgs(StartDate, StartDate.AddDays(DaysToShow))
            RaiseEvent ResolveAppointments(Me, args)
            If args.Appointments Is Nothing Then Return
            g.SetClip(New Rectangle(HourLabelWidth, HeaderHeight, area, ClientSize.Height - HeaderHeight))
            For d As Integer = 0 To DaysToShow - 1
                Dim day As Date = StartDate.AddDays(d)
                Dim apps = args.Appointments.Where(Function(a) a IsNot Nothing AndAlso a.StartDate < day.AddDays(1) AndAlso a.EndDate > day).OrderBy(Function(a) a.StartDate).ToList()
                DrawDay(g, day, apps, HourLabelWidth + d * dayWidth, dayWidth)
            Next
            g.ResetClip()
        End Sub

        ''' <summary>Draws one day's appointments; appointments that overlap share the day's width side by side.</summary>
        Private Sub DrawDay(ByVal g As Graphics, ByVal day As Date, ByVal apps As List(Of Appointment), ByVal x As Single, ByVal width As Single)
            Dim i As Integer = 0
            Do While i < apps.Count
                ' A group: appointments linked by overlapping; each gets the first free lane.
                Dim group As New List(Of Appointment) From {apps(i)}
                Dim groupEnd As Date = apps(i).EndDate
                Do While i + group.Count < apps.Count AndAlso apps(i + group.Count).StartDate < groupEnd
                    Dim nextApp As Appointment = apps(i + group.Count)
                    group.Add(nextApp)
                    If nextApp.EndDate > groupEnd Then groupEnd = nextApp.EndDate
                Loop
                Dim laneEnds As New List(Of Date)
                Dim lanes As New List(Of Integer)
                For Each a As Appointment In group
                    Dim lane As Integer = laneEnds.FindIndex(Function(t) t <= a.StartDate)
                    If lane < 0 Then
                        laneEnds.Add(a.EndDate)
                        lane = laneEnds.Count - 1
                    Else
                        laneEnds(lane) = a.EndDate
                    End If
                    lanes.Add(lane)
                Next
                Dim laneWidth As Single = width / laneEnds.Count
                For k As Integer = 0 To group.Count - 1
                    DrawAppointment(g, day, group(k), x + lanes(k) * laneWidth, laneWidth)
                Next
                i += group.Count
            Loop
        End Sub

        Private Sub DrawAppointment(ByVal g As Graphics, ByVal day As Date, ByVal a As Appointment, ByVal x As Single, ByVal width As Single)
            Dim top As Integer = TimeY(If(a.StartDate < day, TimeSpan.Zero, a.StartDate - day))
            Dim bottom As Integer = TimeY(If(a.EndDate > day.AddDays(1), TimeSpan.FromDays(1), a.EndDate - day))
            If MinHalfHourApp Then bottom = Math.Max(bottom, top + HalfHourHeight)
            Dim r As New RectangleF(x + 2, top + 1, Math.Max(width - 4, 1), Math.Max(bottom - top - 2, 1))
            Using b As New SolidBrush(a.Color), bar As New SolidBrush(a.BorderColor), p As New Pen(a.BorderColor)
                g.FillRectangle(b, r)
                g.FillRectangle(bar, r.X, r.Y, 5, r.Height)
                If DrawAllAppBorder Then g.DrawRectangle(p, r.X, r.Y, r.Width, r.Height) Else g.DrawRectangle(Pens.Gray, r.X, r.Y, r.Width, r.Height)
            End Using
            Using sf As New StringFormat With {.FormatFlags = StringFormatFlags.LineLimit, .Trimming = StringTrimming.EllipsisWord}
                g.DrawString(If(a.Title, ""), Font, Brushes.Black, New RectangleF(r.X + 7, r.Y + 1, r.Width - 8, r.Height - 2), sf)
            End Using
        End Sub

    End Class

End Namespace
