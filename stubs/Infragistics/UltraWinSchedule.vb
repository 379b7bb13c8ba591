' Stands in for Infragistics Windows Forms (Infragistics.Win.UltraWinSchedule): calendar data
' (days, months, holidays, the active day and selected ranges), day looks, and the month views,
' which rest on the Windows Forms MonthCalendar.
Imports Infragistics.Win

Namespace Infragistics.Win.UltraWinSchedule

#Region "Enums"
    Public Enum DayOfWeekEnum
        Sunday
        Monday
        Tuesday
        Wednesday
        Thursday
        Friday
        Saturday
    End Enum

    ''' <summary>Same numbers as System.DayOfWeek (the code converts between them).</summary>
    Public Enum FirstDayOfWeek
        Sunday
        Monday
        Tuesday
        Wednesday
        Thursday
        Friday
        Saturday
    End Enum

    Public Enum YearMonthEnum
        January = 1
        February
        March
        April
        May
        June
        July
        August
        September
        October
        November
        December
    End Enum

    Public Enum DayOfWeekCaptionStyle
        [Default]
        SingleCharacter
        ShortDescription
    End Enum

    Public Enum DayOfWeekDisplayStyle
        [Default]
        Text
        Captions
        None
    End Enum

    Public Enum DayDisplayStyle
        [Default]
        Numeric
    End Enum

    Public Enum MonthOrientation
        [Default]
        Horizontal
        Vertical
    End Enum

    Public Enum ResizeMode
        [Default]
        None
    End Enum

    Public Enum TipStyleDay
        [Default]
        Disabled
    End Enum

    Public Enum MonthHeaderCaptionStyle
        [Default]
        MonthOnly
    End Enum

    Public Enum ActivityDisplayStyleEnum
        [Default]
        TitleAndDescription
    End Enum

    Public Enum DayDisplayStyleEnum
        [Default]
        AllMonths
        AllCalendars
    End Enum

    Public Enum WeekHeaderDisplayStyle
        [Default]
        AllWeeks
    End Enum

    Public Enum TimeDisplayStyleEnum
        [Default]
        AllDays
    End Enum

    Public Enum WeekendDisplayStyleEnum
        [Default]
        AllDays
    End Enum

    Public Enum YearDisplayStyleEnum
        [Default]
        AllMonths
    End Enum

    Public Enum OwnerNavigationStyle
        [Default]
        DropdownCalendar
    End Enum
#End Region

#Region "Calendar data"
    Public Class Year
        Friend Sub New(yearNumber As Integer)
            Me.YearNumber = yearNumber
        End Sub

        Public ReadOnly Property YearNumber As Integer
    End Class

    ''' <summary>A month; months compare by date.</summary>
    Public Class Month
        Friend Sub New(fecha As Date)
            Primero = New Date(fecha.Year, fecha.Month, 1)
            Year = New Year(fecha.Year)
        End Sub

        Friend ReadOnly Primero As Date
        Public ReadOnly Property Year As Year

        Public ReadOnly Property MonthNumber As Integer
            Get
                Return Primero.Month
            End Get
        End Property

        Public ReadOnly Property DaysInMonth As Integer
            Get
                Return Date.DaysInMonth(Primero.Year, Primero.Month)
            End Get
        End Property

        Public Overrides Function Equals(obj As Object) As Boolean
            Return TypeOf obj Is Month AndAlso DirectCast(obj, Month).Primero = Primero
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return Primero.GetHashCode()
        End Function

        Public Shared Operator <(a As Month, b As Month) As Boolean
            Return a.Primero < b.Primero
        End Operator

        Public Shared Operator >(a As Month, b As Month) As Boolean
            Return a.Primero > b.Primero
        End Operator

        Public Shared Operator <=(a As Month, b As Month) As Boolean
            Return a.Primero <= b.Primero
        End Operator

        Public Shared Operator >=(a As Month, b As Month) As Boolean
            Return a.Primero >= b.Primero
        End Operator
    End Class

    ''' <summary>One date of a calendar, with the holidays that cover it.</summary>
    Public Class Day
        Private ReadOnly _info As UltraCalendarInfo

        Friend Sub New(info As UltraCalendarInfo, fecha As Date)
            _info = info
            [Date] = fecha.Date
        End Sub

        Public ReadOnly Property [Date] As Date

        Public ReadOnly Property DayNumber As Integer
            Get
                Return [Date].Day
            End Get
        End Property

        ''' <summary>True when the day lies in one of the calendar's selected ranges.</summary>
        Public ReadOnly Property Selected As Boolean
            Get
                Return _info.SelectedDateRanges.Any(Function(r) r.Days.Any(Function(d) d.Date = [Date]))
            End Get
        End Property

        Public ReadOnly Property Month As Month
            Get
                Return _info.GetMonth([Date])
            End Get
        End Property

        Public ReadOnly Property Holidays As List(Of Holiday)
            Get
                Return _info.Holidays.Where(Function(h) h.StartDate <= [Date] AndAlso [Date] <= h.EndDate).ToList()
            End Get
        End Property
    End Class

    ''' <summary>A named span of non-working days.</summary>
    Public Class Holiday
        Inherits Infragistics.Shared.SubObjectBase

        Private ReadOnly _info As UltraCalendarInfo

        Friend Sub New(info As UltraCalendarInfo, startDate As Date, numberOfDays As Integer, name As String)
            _info = info
            Me.StartDate = startDate.Date
            Me.NumberOfDays = Math.Max(1, numberOfDays)
            Me.Name = name
        End Sub

        Public Property StartDate As Date
        Public Property NumberOfDays As Integer
        Public Property Name As String
        Public Property Appearance As New Infragistics.Win.Appearance()

        Public ReadOnly Property EndDate As Date
            Get
                Return StartDate.AddDays(NumberOfDays - 1)
            End Get
        End Property

        Public ReadOnly Property Day As Day
            Get
                Return _info.GetDay(StartDate, True)
            End Get
        End Property
    End Class

    Public Class HolidaysCollection
        Inherits List(Of Holiday)

        Private ReadOnly _info As UltraCalendarInfo

        Friend Sub New(info As UltraCalendarInfo)
            _info = info
        End Sub

        Public Overloads Function Add(startDate As Date, numberOfDays As Integer, name As String) As Holiday
            Dim h As New Holiday(_info, startDate, numberOfDays, name)
            Add(h)
            _info.AvisarVistas()
            Return h
        End Function

        Public Overloads Sub Clear()
            MyBase.Clear()
            _info.AvisarVistas()
        End Sub

        Public Overloads Sub Remove(h As Holiday)
            MyBase.Remove(h)
            _info.AvisarVistas()
        End Sub
    End Class

    Public Class SelectedHolidaysCollection
        Inherits List(Of Holiday)
    End Class

    ''' <summary>A run of consecutive selected days.</summary>
    Public Class DateRange
        Friend Sub New(info As UltraCalendarInfo, inicio As Date, diasMas As Integer)
            Days = New List(Of Day)
            For i As Integer = 0 To Math.Max(0, diasMas)
                Days.Add(info.GetDay(inicio.AddDays(i), True))
            Next
        End Sub

        Public ReadOnly Property Days As List(Of Day)
    End Class

    Public Class SelectedDateRanges
        Inherits List(Of DateRange)

        Private ReadOnly _info As UltraCalendarInfo

        Friend Sub New(info As UltraCalendarInfo)
            _info = info
        End Sub

        ''' <summary>Selects the date and the given number of days after it, unless BeforeSelectedDateRangeChange cancels.</summary>
        Public Overloads Function Add(startDate As Date, additionalDays As Integer) As DateRange
            Dim r As New DateRange(_info, startDate, additionalDays)
            Dim nuevas As New SelectedDateRanges(_info)
            nuevas.AddRange(Me)
            nuevas.Add(r)
            If Not _info.PuedeCambiarSeleccion(nuevas) Then Return Nothing
            Add(r)
            _info.AvisarVistas()
            Return r
        End Function

        Public Overloads Sub Clear()
            MyBase.Clear()
            _info.AvisarVistas()
        End Sub
    End Class

    Public Class DayOfWeekInfo
        Public Property LongDescription As String
        Public Property ShortDescription As String
    End Class

    Public Class MonthOfYearInfo
        Public Property LongDescription As String
        Public Property ShortDescription As String
    End Class

    Public Class AfterActiveDayChangedEventArgs
        Inherits EventArgs

        Friend Sub New(day As Day)
            Me.Day = day
        End Sub

        Public ReadOnly Property Day As Day
    End Class

    Public Class BeforeSelectedDateRangeChangeEventArgs
        Inherits CancelEventArgs

        Friend Sub New(nuevas As SelectedDateRanges)
            NewSelectedDateRanges = nuevas
        End Sub

        ''' <summary>The selection as it will be if the change goes ahead.</summary>
        Public ReadOnly Property NewSelectedDateRanges As SelectedDateRanges
    End Class

    Public Class BeforeScrollEventArgs
        Inherits CancelEventArgs
    End Class

    Public Class AfterScrollEventArgs
        Inherits EventArgs
    End Class

    ''' <summary>The calendar data the month views show: days, holidays, the active day, the selection.</summary>
    Public Class UltraCalendarInfo
        Inherits Component

        Private ReadOnly _dias As New Dictionary(Of Date, Day)
        Private _activeDay As Day
        Friend ReadOnly Vistas As New List(Of UltraMonthViewBase)

        Public Sub New()
            Holidays = New HolidaysCollection(Me)
            SelectedDateRanges = New SelectedDateRanges(Me)
            ' Day and month descriptions here get only the English enum names from
            ' System.DayOfWeek and YearMonthEnum, and ShortDescription stays Nothing, whereas the
            ' real UltraCalendarInfo fills both from the current culture's names.
            For i As Integer = 0 To 6
                DaysOfWeek.Add(CType(i, DayOfWeekEnum), New DayOfWeekInfo() With {.LongDescription = CType(i, DayOfWeek).ToString()})
            Next
            For i As Integer = 1 To 12
                MonthsOfYear.Add(CType(i, YearMonthEnum), New MonthOfYearInfo() With {.LongDescription = CType(i, YearMonthEnum).ToString()})
            Next
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Event AfterActiveDayChanged(sender As Object, e As AfterActiveDayChangedEventArgs)
        Public Event BeforeSelectedDateRangeChange(sender As Object, e As BeforeSelectedDateRangeChangeEventArgs)
        Public Event AfterSelectedHolidaysChange(sender As Object, e As EventArgs)

        Public ReadOnly Property Holidays As HolidaysCollection
        Public ReadOnly Property SelectedHolidays As New SelectedHolidaysCollection()
        Public ReadOnly Property SelectedDateRanges As SelectedDateRanges
        Public ReadOnly Property DaysOfWeek As New Dictionary(Of DayOfWeekEnum, DayOfWeekInfo)
        Public ReadOnly Property MonthsOfYear As New Dictionary(Of YearMonthEnum, MonthOfYearInfo)
        Public Property MinDate As Date = New Date(1900, 1, 1)
        Public Property MaxDate As Date = New Date(2100, 12, 31)
        Public Property FirstDayOfWeek As FirstDayOfWeek = FirstDayOfWeek.Sunday
        Public Property AllowAllDayEvents As Boolean
        Public Property DataBindingsForAppointments As Object

        ''' <summary>Setting another day raises AfterActiveDayChanged and shows the day in the views.</summary>
        Public Property ActiveDay As Day
            Get
                If _activeDay Is Nothing Then _activeDay = GetDay(Date.Today, True)
                Return _activeDay
            End Get
            Set(value As Day)
                If value Is _activeDay Then Return
                _activeDay = value
                AvisarVistas()
                RaiseEvent AfterActiveDayChanged(Me, New AfterActiveDayChangedEventArgs(value))
            End Set
        End Property

        Public Function GetDay(fecha As Date, create As Boolean) As Day
            Dim d As Day = Nothing
            If Not _dias.TryGetValue(fecha.Date, d) AndAlso create Then
                d = New Day(Me, fecha)
                _dias(fecha.Date) = d
            End If
            Return d
        End Function

        Public Function GetMonth(fecha As Date) As Month
            ' Each call in this stub returns a new Month, so two results for the same month are
            ' equal by Equals and the comparison operators but are never the same object; the real
            ' UltraCalendarInfo hands out the Month objects it keeps.
            Return New Month(fecha)
        End Function

        Public Function GetWeekNumberForDate(fecha As Date) As Integer
            ' This stub always counts weeks with CalendarWeekRule.FirstDay on the current
            ' culture's calendar, while the real UltraCalendarInfo follows its own WeekRule
            ' setting. For example, with FirstDayOfWeek Sunday, the week holding January 1 is
            ' always week 1 here.
            Return Globalization.CultureInfo.CurrentCulture.Calendar.GetWeekOfYear(fecha, Globalization.CalendarWeekRule.FirstDay, CType(FirstDayOfWeek, DayOfWeek))
        End Function

        Friend Function PuedeCambiarSeleccion(nuevas As SelectedDateRanges) As Boolean
            Dim e As New BeforeSelectedDateRangeChangeEventArgs(nuevas)
            RaiseEvent BeforeSelectedDateRangeChange(Me, e)
            Return Not e.Cancel
        End Function

        ''' <summary>Selects the day's holiday, or none; AfterSelectedHolidaysChange is raised only when the selection changes.</summary>
        Friend Sub CambiarHolidaysSeleccionados(h As Holiday)
            If If(h Is Nothing, SelectedHolidays.Count = 0, SelectedHolidays.Count = 1 AndAlso SelectedHolidays(0) Is h) Then Return
            SelectedHolidays.Clear()
            If h IsNot Nothing Then SelectedHolidays.Add(h)
            RaiseEvent AfterSelectedHolidaysChange(Me, EventArgs.Empty)
        End Sub

        Friend Sub AvisarVistas()
            For Each v As UltraMonthViewBase In Vistas
                v.Actualizar()
            Next
        End Sub
    End Class

    ''' <summary>The look of a day or of a weekday: an appearance set to Nothing is dropped; the next read gives a new, empty one.</summary>
    Public MustInherit Class LookBase
        Private _appearance As Infragistics.Win.Appearance
        Private _headerAppearance As Infragistics.Win.Appearance

        Public Property Appearance As Infragistics.Win.Appearance
            Get
                If _appearance Is Nothing Then _appearance = New Infragistics.Win.Appearance()
                Return _appearance
            End Get
            Set(value As Infragistics.Win.Appearance)
                _appearance = value
            End Set
        End Property

        Public Property HeaderAppearance As Infragistics.Win.Appearance
            Get
                If _headerAppearance Is Nothing Then _headerAppearance = New Infragistics.Win.Appearance()
                Return _headerAppearance
            End Get
            Set(value As Infragistics.Win.Appearance)
                _headerAppearance = value
            End Set
        End Property
    End Class

    Public Class DayLook
        Inherits LookBase
    End Class

    Public Class DayOfWeekLook
        Inherits LookBase
    End Class

    ''' <summary>How days look: the views bold the days whose look has a bold font.</summary>
    Public Class UltraCalendarLook
        Inherits Component

        Private ReadOnly _dias As New Dictionary(Of Date, DayLook)

        Public Sub New()
            For i As Integer = 0 To 6
                DaysOfWeekLook.Add(CType(i, DayOfWeekEnum), New DayOfWeekLook())
            Next
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public ReadOnly Property DaysOfWeekLook As New Dictionary(Of DayOfWeekEnum, DayOfWeekLook)
        ''' <summary>
        ''' Of all the looks and appearances set here, the views in this stub use only bold font
        ''' data, through EsNegrita. Colors, images and the other appearances are never drawn,
        ''' unlike the real controls, which paint them.
        ''' </summary>
        Public Property DayAppearance As New Infragistics.Win.Appearance()
        Public Property MonthAppearance As New Infragistics.Win.Appearance()
        Public Property MonthHeaderAppearance As New Infragistics.Win.Appearance()
        Public Property TrailingDayAppearance As New Infragistics.Win.Appearance()
        Public Property ActiveDayAppearance As New Infragistics.Win.Appearance()
        Public Property SelectedDayAppearance As New Infragistics.Win.Appearance()
        Public Property TodayAppearance As New Infragistics.Win.Appearance()
        Public Property WeekHeaderAppearance As New Infragistics.Win.Appearance()
        Public Property DayOfWeekHeaderAppearance As New Infragistics.Win.Appearance()
        Public Property HolidayAppearance As New Infragistics.Win.Appearance()
        Public Property AlternateMonthDayAppearance As New Infragistics.Win.Appearance()
        Public Property SelectedHolidayAppearance As New Infragistics.Win.Appearance()

        Public Function GetDayLook(fecha As Date, create As Boolean) As DayLook
            Dim l As DayLook = Nothing
            If Not _dias.TryGetValue(fecha.Date, l) AndAlso create Then
                l = New DayLook()
                _dias(fecha.Date) = l
            End If
            Return l
        End Function

        ''' <summary>
        ''' Bold when the day's own look says so; where the day's look leaves bold unset (or the day
        ''' has none), the look of its weekday decides.
        ''' </summary>
        Friend Function EsNegrita(fecha As Date) As Boolean
            Dim l As DayLook = GetDayLook(fecha, False)
            Dim negrita As DefaultableBoolean = If(l Is Nothing, DefaultableBoolean.Default, l.Appearance.FontData.Bold)
            If negrita = DefaultableBoolean.Default Then negrita = DaysOfWeekLook(CType(fecha.DayOfWeek, DayOfWeekEnum)).Appearance.FontData.Bold
            Return negrita = DefaultableBoolean.True OrElse
                   (l IsNot Nothing AndAlso l.HeaderAppearance.FontData.Bold = DefaultableBoolean.True)
        End Function
    End Class
#End Region

#Region "Month views"
    ''' <summary>Shared part of the month views: a MonthCalendar kept in step with its UltraCalendarInfo.</summary>
    Public MustInherit Class UltraMonthViewBase
        Inherits MonthCalendar
        Implements ISupportInitialize

        Private _info As UltraCalendarInfo
        Private _sincronizando As Boolean
        Private _primerMes As Date
        Private _diaBajoRaton As Day

        Protected Sub New()
            SetStyle(ControlStyles.SupportsTransparentBackColor, True)
            ' UIElement here is a root with an empty rectangle and no parent, while the real
            ' control's UIElement is the main element of its drawn layout.
            UIElement = New UIElement(Nothing, Rectangle.Empty)
            MaxSelectionCount = 1
        End Sub

        Public Event BeforeScroll(sender As Object, e As BeforeScrollEventArgs)
        Public Event AfterScroll(sender As Object, e As AfterScrollEventArgs)
        Public Event AfterMonthScroll(sender As Object, e As EventArgs)
        Public Event MouseEnterElement(sender As Object, e As UIElementEventArgs)
        Public Event MouseLeaveElement(sender As Object, e As UIElementEventArgs)

        Public Property CalendarLook As UltraCalendarLook
        ''' <summary>
        ''' Appearance, BorderStyle, the flat-mode, theme and scroll-button settings, the size
        ''' settings and the caption styles are stored but never read by this stub, which paints as
        ''' a plain MonthCalendar; in the real control they change how it is drawn.
        ''' </summary>
        Public Shadows Property Appearance As New Infragistics.Win.Appearance()
        Public Shadows Property BorderStyle As UIElementBorderStyle
        ''' <summary>
        ''' DrawFilter and CreationFilter are kept but never called here, while the real control
        ''' invokes them as it creates and draws its elements.
        ''' </summary>
        Public Property DrawFilter As IUIElementDrawFilter
        Public Property CreationFilter As IUIElementCreationFilter
        Public ReadOnly Property UIElement As UIElement
        Public Property UseFlatMode As DefaultableBoolean
        Public Property UseOsThemes As DefaultableBoolean
        Public Property UseAppStyling As Boolean
        Public Property MonthScrollButtonsVisible As DefaultableBoolean
        Public Property YearScrollButtonsVisible As DefaultableBoolean
        Public Property TrailingDaysVisible As Boolean
        Public Property WeekNumbersVisible As Boolean
        Public Property MinimumDaySize As Size
        Public Property MonthHeaderPadding As Size
        Public Property DayOfWeekCaptionStyle As DayOfWeekCaptionStyle
        Public Property DayOfWeekDisplayStyle As DayOfWeekDisplayStyle
        Public Property MonthHeaderCaptionStyle As MonthHeaderCaptionStyle

        Public Property CalendarInfo As UltraCalendarInfo
            Get
                Return _info
            End Get
            Set(value As UltraCalendarInfo)
                _info?.Vistas.Remove(Me)
                _info = value
                value?.Vistas.Add(Me)
                Actualizar()
            End Set
        End Property

        ''' <summary>The first month shown.</summary>
        Public Property FirstMonth As Month
            Get
                Return New Month(GetDisplayRange(True).Start)
            End Get
            Set(value As Month)
                Mostrar(value.Primero)
            End Set
        End Property

        Public Function GetDayFromPoint(pt As Point) As Day
            Dim h As HitTestInfo = HitTest(pt)
            If h.HitArea <> HitArea.Date OrElse _info Is Nothing Then Return Nothing
            Return _info.GetDay(h.Time, True)
        End Function

        ''' <summary>Brings the date into view, asking BeforeScroll first.</summary>
        Public Sub ScrollDayIntoView(fecha As Date, bringToTop As Boolean)
            Dim r As SelectionRange = GetDisplayRange(True)
            If fecha >= r.Start AndAlso fecha <= r.End Then Return
            Dim c As New BeforeScrollEventArgs()
            RaiseEvent BeforeScroll(Me, c)
            If c.Cancel Then Return
            Mostrar(fecha)
            RaiseEvent AfterScroll(Me, New AfterScrollEventArgs())
        End Sub

        Private Sub Mostrar(fecha As Date)
            _sincronizando = True
            Try
                SetDate(fecha)
                If _info IsNot Nothing Then SetDate(_info.ActiveDay.Date)
            Finally
                _sincronizando = False
            End Try
        End Sub

        ''' <summary>Shows the info's active day and bolds its holidays and bold-looking days.</summary>
        Friend Sub Actualizar()
            If _info Is Nothing Then Return
            _sincronizando = True
            Try
                Dim activo As Date = _info.ActiveDay.Date
                If activo >= MinDate AndAlso activo <= MaxDate AndAlso SelectionStart.Date <> activo Then SetDate(activo)
                Dim negritas As New List(Of Date)
                For Each h As Holiday In _info.Holidays
                    For i As Integer = 0 To h.NumberOfDays - 1
                        negritas.Add(h.StartDate.AddDays(i))
                    Next
                Next
                Dim r As SelectionRange = GetDisplayRange(False)
                If CalendarLook IsNot Nothing Then
                    Dim d As Date = r.Start
                    While d <= r.End
                        If CalendarLook.EsNegrita(d) Then negritas.Add(d)
                        d = d.AddDays(1)
                    End While
                End If
                If Not negritas.SequenceEqual(BoldedDates) Then BoldedDates = negritas.ToArray()
            Finally
                _sincronizando = False
            End Try
        End Sub

        ''' <summary>Paints with the looks and holidays as they are now (a look set while the view was hidden shows when it is painted).</summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Actualizar()
            MyBase.OnPaint(e)
        End Sub

        Protected Overrides Sub OnDateChanged(e As DateRangeEventArgs)
            MyBase.OnDateChanged(e)
            Dim primero As Date = GetDisplayRange(True).Start
            If primero <> _primerMes Then
                _primerMes = primero
                RaiseEvent AfterMonthScroll(Me, EventArgs.Empty)
            End If
            If _sincronizando OrElse _info Is Nothing Then Return
            Dim dia As Day = _info.GetDay(e.Start, True)
            If dia Is _info.ActiveDay Then Return
            _info.ActiveDay = dia
            _info.SelectedDateRanges.Clear()
            _info.SelectedDateRanges.Add(e.Start, 0)
            _info.CambiarHolidaysSeleccionados(dia.Holidays.FirstOrDefault())
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Clicks = 2 Then OnDoubleClick(EventArgs.Empty)
        End Sub

        ''' <summary>Tracks the day under the pointer as LastElementEntered (its holiday, else the day).</summary>
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            Dim dia As Day = GetDayFromPoint(e.Location)
            If dia Is _diaBajoRaton Then Return
            If UIElement.LastElementEntered IsNot Nothing Then RaiseEvent MouseLeaveElement(Me, New UIElementEventArgs(UIElement.LastElementEntered))
            _diaBajoRaton = dia
            If dia Is Nothing Then
                UIElement.LastElementEntered = Nothing
                Return
            End If
            Dim elem As New UIElement(UIElement, Rectangle.Empty, dia)
            Dim h As Holiday = dia.Holidays.FirstOrDefault()
            elem.SelectableItem = If(CObj(h), dia)
            UIElement.LastElementEntered = elem
            RaiseEvent MouseEnterElement(Me, New UIElementEventArgs(elem))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Actualizar()
        End Sub
    End Class

    Public Class UltraMonthViewMulti
        Inherits UltraMonthViewBase

        ''' <summary>
        ''' Every setting declared in this class except MonthDimensions is stored only and changes
        ''' nothing in this stub, while in the real multi month view these settings govern popups,
        ''' selection, borders, layout and tips.
        ''' </summary>
        Public Property AllowMonthPopup As Boolean
        Public Property AllowMonthSelection As Boolean
        Public Property AllowWeekSelection As Boolean
        Public Property AutoAppointmentDialog As Boolean
        Public Property BorderStyleCalendar As UIElementBorderStyle
        Public Property BorderStyleDay As UIElementBorderStyle
        Public Property BorderStyleMonthHeader As UIElementBorderStyle
        Public Property BorderStyleMonthPopup As UIElementBorderStyle
        Public Property ButtonStyle As UIElementButtonStyle
        Public Property CalendarAlign As ContentAlignment
        Public Property DayDisplayStyle As DayDisplayStyle
        Public Property MonthOrientation As MonthOrientation
        Public Property OverrideFontSettings As Boolean
        Public Property PlaceHoldersVisible As Boolean
        Public Property ResizeMode As ResizeMode
        Public Property TipStyle As TipStyleDay
        Public Property UseAlternateMonthAppearances As Boolean
        Public Property UseAlternateSelectedDateRanges As Boolean

        ''' <summary>Columns and rows of months (the MonthCalendar's dimensions).</summary>
        Public Property MonthDimensions As Size
            Get
                Return CalendarDimensions
            End Get
            Set(value As Size)
                CalendarDimensions = value
            End Set
        End Property
    End Class

    Public Class UltraMonthViewSingle
        Inherits UltraMonthViewBase

        ''' <summary>
        ''' These display settings are stored only; this stub draws a MonthCalendar with no
        ''' appointments, activities, owners or time display, which the real single month view shows
        ''' and arranges with them.
        ''' </summary>
        Public Property ActivityDisplayStyle As ActivityDisplayStyleEnum
        Public Property AutoAppointmentDialog As Boolean
        Public Property BorderStyleDay As UIElementBorderStyle
        Public Property BorderStyleDayOfWeekHeader As UIElementBorderStyle
        Public Property BorderStyleWeekNumber As UIElementBorderStyle
        Public Property DayDisplayStyle As DayDisplayStyleEnum
        Public Property DayOfWeekHeaderDisplayStyle As DayOfWeekDisplayStyle
        Public Property OwnerNavigationStyle As OwnerNavigationStyle
        Public Property ScrollbarVisible As Boolean
        Public Property ShowClickToAddIndicator As DefaultableBoolean
        Public Property ShowOwnerHeader As DefaultableBoolean
        Public Property TimeDisplayStyle As TimeDisplayStyleEnum
        Public Property WeekHeaderDisplayStyle As WeekHeaderDisplayStyle
        Public Property WeekendDisplayStyle As WeekendDisplayStyleEnum
        Public Property YearDisplayStyle As YearDisplayStyleEnum

        ''' <summary>The first day shown.</summary>
        Public ReadOnly Property FirstVisibleDay As Day
            Get
                If CalendarInfo Is Nothing Then Return Nothing
                Return CalendarInfo.GetDay(GetDisplayRange(False).Start, True)
            End Get
        End Property
    End Class
#End Region

End Namespace

Namespace Infragistics.Win.UltraWinSchedule.MonthViewSingle

    ''' <summary>The day-number element of a single month view (only met through creation filters).</summary>
    Public Class DayNumberUIElement
        Inherits UIElement

        Friend Sub New(parent As UIElement)
            MyBase.New(parent, Rectangle.Empty)
        End Sub
    End Class

End Namespace

Namespace Infragistics.Win.UltraWinSchedule.MonthViewMulti

    ''' <summary>The month header element of a multi month view (only met through creation filters).</summary>
    Public Class MonthHeaderAreaUIElement
        Inherits UIElement

        Friend Sub New(parent As UIElement)
            MyBase.New(parent, Rectangle.Empty)
        End Sub
    End Class

End Namespace
