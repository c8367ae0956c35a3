' Stand-in for the calendar control library of namespace System.Windows.Forms.Calendar, which no
' registry here serves: a small working month view with only the members that FrmCalendario and
' FrmFeriados use. Each day of ViewStart..ViewEnd is a cell of a week grid; an item is drawn in
' the cell of every day it covers, with its start time in ItemsTimeFormat and its text in its
' ForeColor. A click on an item selects it; a click on a day cell selects that cell.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Namespace System.Windows.Forms.Calendar
    ''' <summary>
    ''' Every change to Items, ViewStart, ViewEnd, the font or the size runs Relayout. Relayout
    ''' rebuilds the day cells only when the range ends have moved, so a cell's Selected flag
    ''' survives item changes. It then recomputes the rectangles that OnPaint, ItemEn and DiaEn all
    ''' read. The mouse handlers first convert points through the scroll offset. A left-button drop
    ''' of an unlocked item on another day shifts StartDate and EndDate by the same whole days. A
    ''' double-click on an empty cell offers a one-hour item through the cancellable ItemCreating
    ''' event, which the handler may veto.
    ''' </summary>
    Public Enum CalendarTimeScale
        SixtyMinutes
    End Enum

    Public Class CalendarHighlightRange
        Public Property DayOfWeek As DayOfWeek
        Public Property StartTime As TimeSpan
        Public Property EndTime As TimeSpan
    End Class

    Public Class CalendarDay
        Friend Bounds As Rectangle
        Public ReadOnly Property [Date] As Date
        Public Property Selected As Boolean

        Friend Sub New(dia As Date)
            _Date = dia
        End Sub
    End Class

    Public Class CalendarItem
        Friend Bounds As New List(Of Rectangle)
        Public Property Calendar As Calendar
        Public Property StartDate As Date
        Public Property EndDate As Date
        Public Property Text As String
        Public Property Tag As Object
        Public Property ForeColor As Color = Color.Black
        Public Property Selected As Boolean
        Public Property Locked As Boolean

        Public Sub New(calendar As Calendar, startDate As Date, endDate As Date, text As String)
            Me.Calendar = calendar
            Me.StartDate = startDate
            Me.EndDate = endDate
            Me.Text = text
        End Sub
    End Class

    Public Class CalendarItemEventArgs
        Inherits EventArgs
        Public ReadOnly Property Item As CalendarItem

        Public Sub New(item As CalendarItem)
            _Item = item
        End Sub
    End Class

    Public Class CalendarItemCancelEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property Item As CalendarItem

        Public Sub New(item As CalendarItem)
            _Item = item
        End Sub
    End Class

    Public Class CalendarItemCollection
        Inherits Collection(Of CalendarItem)
        Private ReadOnly _calendar As Calendar

        Friend Sub New(calendar As Calendar)
            _calendar = calendar
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As CalendarItem)
            MyBase.InsertItem(index, item)
            _calendar.Relayout()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            _calendar.Relayout()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _calendar.Relayout()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As CalendarItem)
            MyBase.SetItem(index, item)
            _calendar.Relayout()
        End Sub
    End Class

    Public Class Calendar
        Inherits ScrollableControl

        Private Const ALTO_CABECERA As Integer = 20
        Private _viewStart As Date = Date.Today
        Private _viewEnd As Date = Date.Today
        Private _days As CalendarDay() = {}
        Private _arrastrado As CalendarItem

        Public Event ItemSelected(sender As Object, e As CalendarItemEventArgs)
        Public Event ItemClick(sender As Object, e As CalendarItemEventArgs)
        Public Event ItemDoubleClick(sender As Object, e As CalendarItemEventArgs)
        Public Event ItemDatesChanged(sender As Object, e As CalendarItemEventArgs)
        Public Event ItemCreating(sender As Object, e As CalendarItemCancelEventArgs)

        Public ReadOnly Property Items As CalendarItemCollection
        Public Property AllowNew As Boolean = True
        Public Property AllowItemEdit As Boolean = True
        Public Property AllowItemResize As Boolean = True
        Public Property ItemsTimeFormat As String = "HH:mm"
        Public Property TimeScale As CalendarTimeScale
        Public Property HighlightRanges As CalendarHighlightRange() = {}
        Public ReadOnly Property SelectedElementStart As CalendarDay

        Public Sub New()
            _Items = New CalendarItemCollection(Me)
            DoubleBuffered = True
            ResizeRedraw = True
            BackColor = Color.White
            Relayout()
        End Sub

        Public Property ViewStart As Date
            Get
                Return _viewStart
            End Get
            Set(value As Date)
                _viewStart = value.Date
                Relayout()
            End Set
        End Property

        Public Property ViewEnd As Date
            Get
                Return _viewEnd
            End Get
            Set(value As Date)
                _viewEnd = value.Date
                Relayout()
            End Set
        End Property

        ''' <summary>
        ''' The day cells shown, from ViewStart to ViewEnd.
        ''' </summary>
        Public ReadOnly Property Days As CalendarDay()
            Get
                Return _days
            End Get
        End Property

        ''' <summary>
        ''' Builds the day cells and places each item in the cells of the days it covers.
        ''' </summary>
        Friend Sub Relayout()
            If _days.Length = 0 OrElse _days(0).Date <> _viewStart OrElse _days(_days.Length - 1).Date <> _viewEnd Then
                Dim dias As New List(Of CalendarDay)
                Dim dia As Date = _viewStart
                While dia <= _viewEnd
                    dias.Add(New CalendarDay(dia))
                    dia = dia.AddDays(1)
                End While
                _days = dias.ToArray
                _SelectedElementStart = Nothing
            End If
            Dim anchoCelda As Integer = Math.Max(1, (ClientSize.Width - 1) \ 7)
            Dim altoLinea As Integer = Font.Height
            Dim y As Integer = ALTO_CABECERA
            For Each item As CalendarItem In Items
                item.Bounds.Clear()
            Next
            Dim i As Integer = 0
            While i < _days.Length
                ' One row per week, Monday first; its height fits the busiest day.
                Dim semana As New List(Of CalendarDay)
                Do
                    semana.Add(_days(i))
                    i += 1
                Loop While i < _days.Length AndAlso _days(i).Date.DayOfWeek <> DayOfWeek.Monday
                Dim lineas As Integer = 1
                For Each celda As CalendarDay In semana
                    lineas = Math.Max(lineas, 1 + ItemsDelDia(celda.Date).Count)
                Next
                Dim alto As Integer = Math.Max(60, (lineas + 1) * altoLinea)
                For Each celda As CalendarDay In semana
                    celda.Bounds = New Rectangle(((CInt(celda.Date.DayOfWeek) + 6) Mod 7) * anchoCelda, y, anchoCelda, alto)
                    Dim linea As Integer = 1
                    For Each item As CalendarItem In ItemsDelDia(celda.Date)
                        item.Bounds.Add(New Rectangle(celda.Bounds.X + 2, y + linea * altoLinea, anchoCelda - 4, altoLinea))
                        linea += 1
                    Next
                Next
                y += alto
            End While
            AutoScrollMinSize = New Size(0, y + 1)
            Invalidate()
        End Sub

        Private Function ItemsDelDia(dia As Date) As List(Of CalendarItem)
            Return Items.Where(Function(it) it.StartDate < dia.AddDays(1) AndAlso (it.EndDate > dia OrElse it.StartDate >= dia)).OrderBy(Function(it) it.StartDate).ToList
        End Function

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            Relayout()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            Relayout()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim anchoCelda As Integer = Math.Max(1, (ClientSize.Width - 1) \ 7)
            g.TranslateTransform(AutoScrollPosition.X, AutoScrollPosition.Y)
            Dim nombres As String() = Globalization.CultureInfo.CurrentCulture.DateTimeFormat.AbbreviatedDayNames
            For c As Integer = 0 To 6
                TextRenderer.DrawText(g, nombres((c + 1) Mod 7), Font, New Rectangle(c * anchoCelda, 0, anchoCelda, ALTO_CABECERA), ForeColor)
            Next
            For Each celda As CalendarDay In _days
                If celda.Selected Then g.FillRectangle(SystemBrushes.Highlight, celda.Bounds)
                g.DrawRectangle(Pens.Gray, celda.Bounds)
                TextRenderer.DrawText(g, celda.Date.Day.ToString, Font, New Point(celda.Bounds.X + 2, celda.Bounds.Y + 1), If(celda.Selected, SystemColors.HighlightText, ForeColor))
            Next
            For Each item As CalendarItem In Items
                For Each r As Rectangle In item.Bounds
                    If item.Selected Then g.FillRectangle(Brushes.LightSteelBlue, r)
                    TextRenderer.DrawText(g, item.StartDate.ToString(ItemsTimeFormat) & " " & item.Text, Font, r, item.ForeColor, TextFormatFlags.Left Or TextFormatFlags.EndEllipsis)
                Next
            Next
        End Sub

        Private Function ItemEn(p As Point) As CalendarItem
            Return Items.FirstOrDefault(Function(it) it.Bounds.Exists(Function(r) r.Contains(p)))
        End Function

        Private Function DiaEn(p As Point) As CalendarDay
            Return _days.FirstOrDefault(Function(d) d.Bounds.Contains(p))
        End Function

        Private Function PuntoVista(p As Point) As Point
            Return New Point(p.X - AutoScrollPosition.X, p.Y - AutoScrollPosition.Y)
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim p As Point = PuntoVista(e.Location)
            Dim item As CalendarItem = ItemEn(p)
            For Each celda As CalendarDay In _days
                celda.Selected = False
            Next
            _SelectedElementStart = Nothing
            If item IsNot Nothing Then
                For Each otro As CalendarItem In Items
                    otro.Selected = otro Is item
                Next
                _arrastrado = item
                RaiseEvent ItemSelected(Me, New CalendarItemEventArgs(item))
            Else
                For Each otro As CalendarItem In Items
                    otro.Selected = False
                Next
                Dim celda As CalendarDay = DiaEn(p)
                If celda IsNot Nothing Then
                    celda.Selected = True
                    _SelectedElementStart = celda
                End If
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim item As CalendarItem = _arrastrado
            _arrastrado = Nothing
            If item Is Nothing Then Return
            Dim celda As CalendarDay = DiaEn(PuntoVista(e.Location))
            ' Dropping an item on another day moves it there, when items may be edited.
            If e.Button = MouseButtons.Left AndAlso AllowItemEdit AndAlso Not item.Locked AndAlso celda IsNot Nothing AndAlso celda.Date <> item.StartDate.Date Then
                Dim dias As TimeSpan = celda.Date - item.StartDate.Date
                item.StartDate += dias
                item.EndDate += dias
                Relayout()
                RaiseEvent ItemDatesChanged(Me, New CalendarItemEventArgs(item))
            ElseIf item.Bounds.Exists(Function(r) r.Contains(PuntoVista(e.Location))) Then
                RaiseEvent ItemClick(Me, New CalendarItemEventArgs(item))
            End If
        End Sub

        Protected Overrides Sub OnMouseDoubleClick(e As MouseEventArgs)
            MyBase.OnMouseDoubleClick(e)
            Dim p As Point = PuntoVista(e.Location)
            Dim item As CalendarItem = ItemEn(p)
            If item IsNot Nothing Then
                RaiseEvent ItemDoubleClick(Me, New CalendarItemEventArgs(item))
            ElseIf AllowNew AndAlso DiaEn(p) IsNot Nothing Then
                Dim nuevo As New CalendarItem(Me, DiaEn(p).Date, DiaEn(p).Date.AddHours(1), "")
                Dim args As New CalendarItemCancelEventArgs(nuevo)
                RaiseEvent ItemCreating(Me, args)
                If Not args.Cancel Then Items.Add(nuevo)
            End If
        End Sub
    End Class
End Namespace
