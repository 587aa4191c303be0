' Stand-in for the third-party Pabo.Calendar month calendar control, which no registry serves.
' It holds only the members that Salários' forms use: one month drawn as a grid of days under a
' header with the month's name, its year and two arrows, one day selected at a time, coloured dates
' and the MonthChanged event.
Imports System.Globalization

Namespace Pabo.Calendar

    Public Enum mcSelectionMode
        None
        One
    End Enum

    Public Enum mcExtendedSelectionKey
        None
        Ctrl
        Shift
        Alt
    End Enum

    ''' <summary>A date painted with its own background colour.</summary>
    Public Class DateItem
        Private m_date As Date = Date.MinValue
        Private m_set As Boolean

        Public Property [Date] As Date
            Get
                Return m_date
            End Get
            Set(value As Date)
                m_date = value.Date
                m_set = True
            End Set
        End Property

        Public Property BackColor1 As Color = Color.Empty

        Friend ReadOnly Property IsSet As Boolean
            Get
                Return m_set
            End Get
        End Property
    End Class

    Public Class MonthChangedEventArgs
        Inherits EventArgs

        Public ReadOnly Property Month As Integer
        Public ReadOnly Property Year As Integer

        Public Sub New(ByVal month As Integer, ByVal year As Integer)
            Me.Month = month
            Me.Year = year
        End Sub
    End Class

    Public Delegate Sub MonthChangedEventHandler(ByVal sender As Object, ByVal e As MonthChangedEventArgs)

    ''' <summary>The month shown. Setting Month or Year shows that month.</summary>
    Public Class ActiveMonth
        Private ReadOnly m_owner As MonthCalendar

        Friend Sub New(ByVal owner As MonthCalendar)
            m_owner = owner
        End Sub

        Public Property Month As Integer
            Get
                Return m_owner.Shown.Month
            End Get
            Set(value As Integer)
                m_owner.ShowMonth(m_owner.Shown.Year, value)
            End Set
        End Property

        Public Property Year As Integer
            Get
                Return m_owner.Shown.Year
            End Get
            Set(value As Integer)
                m_owner.ShowMonth(value, m_owner.Shown.Month)
            End Set
        End Property
    End Class

    Public Class HeaderProperties
        Public Property Font As Font = SystemFonts.DefaultFont
        Public Property TextColor As Color = Color.White
    End Class

    Public Class FooterProperties
        Public Property Font As Font = SystemFonts.DefaultFont
    End Class

    Public Class MonthProperties
        Public Property BackgroundImage As Image
        Public Property DateFont As Font = SystemFonts.DefaultFont
        Public Property TextFont As Font = SystemFonts.DefaultFont
    End Class

    Public Class WeekdaysProperties
        Public Property Font As Font = SystemFonts.DefaultFont
    End Class

    Public Class WeeknumbersProperties
        Public Property Font As Font = SystemFonts.DefaultFont
    End Class

    Public Class MonthCalendar
        Inherits Control

        Private m_shown As New Date(Today.Year, Today.Month, 1)
        Private m_selected As New List(Of Date)
        Private ReadOnly m_info As New Dictionary(Of Date, Color)
        Private m_culture As CultureInfo = CultureInfo.CurrentCulture
        Private m_minDate As Date = New Date(1900, 1, 1)
        Private m_maxDate As Date = New Date(9998, 12, 31)
        Private m_showHeader As Boolean = True
        Private m_showFooter As Boolean = True

        Public Event MonthChanged As MonthChangedEventHandler

        Public ReadOnly Property ActiveMonth As ActiveMonth
        Public ReadOnly Property Header As New HeaderProperties
        Public ReadOnly Property Footer As New FooterProperties
        Public ReadOnly Property Month As New MonthProperties
        Public ReadOnly Property Weekdays As New WeekdaysProperties
        ''' <summary>
        ''' The Weeknumbers font is held, but this stub draws no week-number column. Pabo.Calendar
        ''' can show week numbers beside the grid.
        ''' </summary>
        Public ReadOnly Property Weeknumbers As New WeeknumbersProperties
        ''' <summary>
        ''' The ImageList is only held in this stub and no image is ever drawn on a date.
        ''' Pabo.Calendar draws a DateItem's image from this list.
        ''' </summary>
        Public Property ImageList As ImageList
        ''' <summary>
        ''' ExtendedSelectionKey is only stored here and nothing reads it, so a click always selects
        ''' a single date. In Pabo.Calendar, this key extends a selection over several dates.
        ''' </summary>
        Public Property ExtendedSelectionKey As mcExtendedSelectionKey = mcExtendedSelectionKey.None
        Public Property SelectionMode As mcSelectionMode = mcSelectionMode.One

        Public Sub New()
            ActiveMonth = New ActiveMonth(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Friend ReadOnly Property Shown As Date
            Get
                Return m_shown
            End Get
        End Property

        Public Property Culture As CultureInfo
            Get
                Return m_culture
            End Get
            Set(value As CultureInfo)
                m_culture = value
                Invalidate()
            End Set
        End Property

        Public Property MinDate As Date
            Get
                Return m_minDate
            End Get
            Set(value As Date)
                m_minDate = value.Date
            End Set
        End Property

        Public Property MaxDate As Date
            Get
                Return m_maxDate
            End Get
            Set(value As Date)
                m_maxDate = value.Date
            End Set
        End Property

        Public Property ShowHeader As Boolean
            Get
                Return m_showHeader
            End Get
            Set(value As Boolean)
                m_showHeader = value
                Invalidate()
            End Set
        End Property

        Public Property ShowFooter As Boolean
            Get
                Return m_showFooter
            End Get
            Set(value As Boolean)
                m_showFooter = value
                Invalidate()
            End Set
        End Property

        ''' <summary>The selected dates: one at most.</summary>
        Public ReadOnly Property SelectedDates As List(Of Date)
            Get
                ' This stub returns a new List(Of Date) holding at most one date, so changing it
                ' leaves the selection as it was. Pabo.Calendar returns its own collection type
                ' for the selected dates.
                Return New List(Of Date)(m_selected)
            End Get
        End Property

        ''' <summary>Shows d's month and selects d.</summary>
        Public Sub SelectDate(ByVal d As Date)
            If d.Date < m_minDate OrElse d.Date > m_maxDate Then Exit Sub
            ShowMonth(d.Year, d.Month)
            m_selected = New List(Of Date) From {d.Date}
            Invalidate()
        End Sub

        ''' <summary>Paints each set item's date with its BackColor1; Nothing and unset items are skipped.</summary>
        Public Sub AddDateInfo(ByVal items As DateItem())
            If items Is Nothing Then Exit Sub
            For Each item As DateItem In items
                If item IsNot Nothing AndAlso item.IsSet Then m_info(item.Date) = item.BackColor1
            Next
            Invalidate()
        End Sub

        Public Sub ResetDateInfo()
            m_info.Clear()
            Invalidate()
        End Sub

        Friend Sub ShowMonth(ByVal year As Integer, ByVal month As Integer)
            Dim first As New Date(year, month, 1)
            If first.AddMonths(1).AddDays(-1) < m_minDate OrElse first > m_maxDate Then Exit Sub
            If first = m_shown Then Exit Sub
            m_shown = first
            Invalidate()
            RaiseEvent MonthChanged(Me, New MonthChangedEventArgs(month, year))
        End Sub

#Region "Drawing and mouse"

        Private ReadOnly Property HeaderHeight As Integer
            Get
                Return If(m_showHeader, Header.Font.Height + 8, 0)
            End Get
        End Property

        Private ReadOnly Property FooterHeight As Integer
            Get
                Return If(m_showFooter, Footer.Font.Height + 6, 0)
            End Get
        End Property

        Private ReadOnly Property WeekdaysHeight As Integer
            Get
                Return Weekdays.Font.Height + 4
            End Get
        End Property

        Private ReadOnly Property FirstDayOfWeek As Integer
            Get
                Return CInt(m_culture.DateTimeFormat.FirstDayOfWeek)
            End Get
        End Property

        ''' <summary>The cell of the grid (0 to 41) where day 1 of the month shown stands.</summary>
        Private ReadOnly Property FirstCell As Integer
            Get
                Return (CInt(m_shown.DayOfWeek) - FirstDayOfWeek + 7) Mod 7
            End Get
        End Property

        Private Function GridBounds() As RectangleF
            Dim top As Integer = HeaderHeight + WeekdaysHeight
            Return New RectangleF(0, top, ClientSize.Width, Math.Max(1, ClientSize.Height - top - FooterHeight))
        End Function

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim w As Single = ClientSize.Width
            Dim sfCentro As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}

            If m_showHeader Then
                Dim rHeader As New RectangleF(0, 0, w, HeaderHeight)
                ' The header background here is always SteelBlue. Pabo.Calendar's header
                ' properties carry their own background colours, which set this fill.
                g.FillRectangle(Brushes.SteelBlue, rHeader)
                Dim strTítulo As String = m_culture.TextInfo.ToTitleCase(m_culture.DateTimeFormat.GetMonthName(m_shown.Month)) & " " & m_shown.Year.ToString
                Using b As New SolidBrush(Header.TextColor)
                    g.DrawString(strTítulo, Header.Font, b, rHeader, sfCentro)
                    g.DrawString("<", Header.Font, b, New RectangleF(0, 0, HeaderHeight, HeaderHeight), sfCentro)
                    g.DrawString(">", Header.Font, b, New RectangleF(w - HeaderHeight, 0, HeaderHeight, HeaderHeight), sfCentro)
                End Using
            End If

            Dim cellW As Single = w / 7
            For c As Integer = 0 To 6
                Dim strDia As String = m_culture.DateTimeFormat.GetShortestDayName(CType((c + FirstDayOfWeek) Mod 7, DayOfWeek))
                g.DrawString(strDia, Weekdays.Font, Brushes.DimGray, New RectangleF(c * cellW, HeaderHeight, cellW, WeekdaysHeight), sfCentro)
            Next

            Dim grid As RectangleF = GridBounds()
            If Month.BackgroundImage IsNot Nothing Then g.DrawImage(Month.BackgroundImage, grid)
            Dim cellH As Single = grid.Height / 6
            For d As Integer = 1 To Date.DaysInMonth(m_shown.Year, m_shown.Month)
                Dim dia As New Date(m_shown.Year, m_shown.Month, d)
                Dim cell As Integer = FirstCell + d - 1
                Dim r As New RectangleF((cell Mod 7) * cellW, grid.Top + (cell \ 7) * cellH, cellW, cellH)
                Dim cor As Color
                If m_info.TryGetValue(dia, cor) Then
                    Using b As New SolidBrush(cor)
                        g.FillRectangle(b, r)
                    End Using
                End If
                If m_selected.Contains(dia) Then
                    g.DrawRectangle(Pens.Navy, r.X + 1, r.Y + 1, r.Width - 3, r.Height - 3)
                End If
                Dim brTexto As Brush = If(dia < m_minDate OrElse dia > m_maxDate, Brushes.LightGray, Brushes.Black)
                g.DrawString(d.ToString, If(m_selected.Contains(dia), New Font(Month.DateFont, FontStyle.Bold), Month.DateFont), brTexto, r, sfCentro)
            Next

            If m_showFooter Then
                g.DrawString(Today.ToString("D", m_culture), Footer.Font, Brushes.Black, New RectangleF(0, ClientSize.Height - FooterHeight, w, FooterHeight), sfCentro)
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If m_showHeader AndAlso e.Y < HeaderHeight Then
                If e.X < HeaderHeight Then
                    ShowMonth(m_shown.AddMonths(-1).Year, m_shown.AddMonths(-1).Month)
                ElseIf e.X > ClientSize.Width - HeaderHeight Then
                    ShowMonth(m_shown.AddMonths(1).Year, m_shown.AddMonths(1).Month)
                End If
                Exit Sub
            End If
            Dim grid As RectangleF = GridBounds()
            If SelectionMode = mcSelectionMode.None OrElse Not grid.Contains(e.X, e.Y) Then Exit Sub
            Dim cell As Integer = CInt(Math.Floor((e.Y - grid.Top) / (grid.Height / 6))) * 7 + CInt(Math.Floor(e.X / (ClientSize.Width / 7)))
            Dim d As Integer = cell - FirstCell + 1
            If d >= 1 AndAlso d <= Date.DaysInMonth(m_shown.Year, m_shown.Month) Then
                SelectDate(New Date(m_shown.Year, m_shown.Month, d))
            End If
        End Sub

#End Region

    End Class

End Namespace
