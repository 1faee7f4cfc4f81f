' Stand-in for DevComponents DotNetBar (namespaces DevComponents.Editors and
' DevComponents.Editors.DateTimeAdv): the integer and date input boxes, on Windows Forms controls.

Namespace DevComponents.Editors

    ''' <summary>
    ''' An up/down integer box. Value is held within MinValue..MaxValue: a value outside is taken as
    ''' the nearest bound. ValueChanged fires whenever Value changes, from code or from the user.
    ''' </summary>
    Public Class IntegerInput
        Inherits NumericUpDown

        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property ButtonFreeText As New InputButton
        Public Property ShowUpDown As Boolean = True

        Public Sub New()
            Minimum = Integer.MinValue
            Maximum = Integer.MaxValue
        End Sub

        Public Property MinValue As Integer
            Get
                Return CInt(Minimum)
            End Get
            Set(value As Integer)
                Minimum = value
            End Set
        End Property

        Public Property MaxValue As Integer
            Get
                Return CInt(Maximum)
            End Get
            Set(value As Integer)
                Maximum = value
            End Set
        End Property

        Public Shadows Property Value As Integer
            Get
                Return CInt(MyBase.Value)
            End Get
            Set(value As Integer)
                MyBase.Value = Math.Min(Math.Max(value, MinValue), MaxValue)
            End Set
        End Property
    End Class

End Namespace

Namespace DevComponents.Editors.DateTimeAdv

    ''' <summary>The settings of the drop-down calendar, kept as set.</summary>
    Public Class MonthCalendarSettings
        Public Property AnnuallyMarkedDates As Date()
        Public Property MarkedDates As Date()
        Public Property MonthlyMarkedDates As Date()
        Public Property WeeklyMarkedDays As DayOfWeek()
        Public Property DisplayMonth As Date
        Public Property ClearButtonVisible As Boolean
        Public Property TodayButtonVisible As Boolean
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property CommandsBackgroundStyle As New ElementStyle
        Public ReadOnly Property NavigationBackgroundStyle As New ElementStyle
    End Class

    ''' <summary>
    ''' A date box that starts empty. Text is "" while it is empty and shows the date once Value is
    ''' set or a date is picked; setting Text to "" empties it again.
    ''' </summary>
    Public Class DateTimeInput
        Inherits DateTimePicker
        Implements ISupportInitialize

        Private bVacio As Boolean
        Public ReadOnly Property BackgroundStyle As New ElementStyle
        Public ReadOnly Property ButtonDropDown As New InputButton
        Public ReadOnly Property MonthCalendar As New MonthCalendarSettings

        Public Sub New()
            CustomFormat = " "
            Vaciar(True)
        End Sub

        Private Sub Vaciar(vacio As Boolean)
            bVacio = vacio
            Format = If(vacio, DateTimePickerFormat.Custom, DateTimePickerFormat.Short)
        End Sub

        Public Shadows Property Value As Date
            Get
                Return MyBase.Value
            End Get
            Set(value As Date)
                MyBase.Value = value
                Vaciar(False)
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return If(bVacio, "", MyBase.Text)
            End Get
            Set(value As String)
                If value = "" Then
                    Vaciar(True)
                Else
                    MyBase.Text = value
                    Vaciar(False)
                End If
            End Set
        End Property

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            Vaciar(False)
            MyBase.OnValueChanged(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
