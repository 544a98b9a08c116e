' Stand-in for the Infragistics WinForms controls (Infragistics.Win, Win.Misc, UltraWinSchedule,
' UltraWinEditors and UltraWinExplorerBar), which no package registry serves. It holds only the
' types and members that BririBex's designer files use, each built on the nearest WinForms control.

Namespace Infragistics.Win
    Public Class Appearance
        Public Property TextHAlignAsString As String = "Left"
        Public Property TextVAlignAsString As String = "Top"
        Public Property Image As Image
    End Class
End Namespace

Namespace Infragistics.Win.Misc
    Public Class UltraLabel
        Inherits Label

        Private m_Appearance As Appearance

        ''' <summary>Applies the appearance's alignment, e.g. "Middle" and "Center" as MiddleCenter.</summary>
        Public Property Appearance As Appearance
            Get
                Return m_Appearance
            End Get
            Set(value As Appearance)
                m_Appearance = value
                TextAlign = CType([Enum].Parse(GetType(ContentAlignment), value.TextVAlignAsString & value.TextHAlignAsString), ContentAlignment)
            End Set
        End Property
    End Class

    Public Class UltraButton
        Inherits Button
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinSchedule
    Public Enum FirstDayOfWeek
        Sunday
        Monday
    End Enum

    Public Enum ViewStyle
        Standard
    End Enum

    Public Class DataBindings
        Public Property BindingContextControl As Control
    End Class

    Public Class UltraCalendarInfo
        Inherits Component

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property DataBindingsForAppointments As New DataBindings
        Public ReadOnly Property DataBindingsForOwners As New DataBindings
        Public Property FirstDayOfWeek As FirstDayOfWeek
    End Class

    Public Class UltraCalendarLook
        Inherits Component

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property ViewStyle As ViewStyle
    End Class

    Public Class UltraMonthViewSingle
        Inherits MonthCalendar
        Implements ISupportInitialize

        ''' <summary>
        ''' In this stub CalendarInfo and CalendarLook are only stored and nothing reads them, so
        ''' the month shown keeps MonthCalendar's own first day and look, unlike Infragistics, where
        ''' the month view takes its settings and appointments from the calendar info it is given.
        ''' </summary>
        Public Property CalendarInfo As UltraCalendarInfo
        Public Property CalendarLook As UltraCalendarLook

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraCalendarCombo
        Inherits DateTimePicker
        Implements ISupportInitialize

        Public Sub New()
            Format = DateTimePickerFormat.Short
        End Sub

        Public ReadOnly Property DateButtons As New List(Of CalendarCombo.DateButton)
        Public Property NonAutoSizeHeight As Integer

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinSchedule.CalendarCombo
    Public Class DateButton
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinEditors
    Public Class UltraCheckEditor
        Inherits CheckBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class UltraTextEditor
        Inherits TextBox
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class
End Namespace

Namespace Infragistics.Win.UltraWinExplorerBar
    Public Enum GroupStyle
        LargeImagesWithText
    End Enum

    Public Enum UltraExplorerBarStyle
        ExplorerBar
    End Enum

    Public Class Appearances
        Public Property Appearance As Appearance
    End Class

    Public Class ItemSettings
        Public ReadOnly Property AppearancesLarge As New Appearances
    End Class

    Public Class UltraExplorerBarItem
        Public Property Key As String
        Public Property Text As String
        Public ReadOnly Property Settings As New ItemSettings
    End Class

    Public Class UltraExplorerBarGroup
        Public Property Key As String
        Public Property Text As String
        Public ReadOnly Property Items As New List(Of UltraExplorerBarItem)
    End Class

    Public Class GroupSettings
        Public Property Style As GroupStyle
    End Class

    Public Class ItemEventArgs
        Inherits EventArgs

        Public Sub New(item As UltraExplorerBarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As UltraExplorerBarItem
    End Class

    ''' <summary>Shows each group's title, then each item as a button with its large image and its text.</summary>
    Public Class UltraExplorerBar
        Inherits FlowLayoutPanel
        Implements ISupportInitialize

        Public Event ItemClick(sender As Object, e As ItemEventArgs)

        Public ReadOnly Property Groups As New List(Of UltraExplorerBarGroup)
        Public ReadOnly Property GroupSettings As New GroupSettings
        Public Property ImageSizeLarge As Size
        Public Property Style As UltraExplorerBarStyle

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ''' <summary>The designer has filled in the groups and items by now, so their buttons are made here.</summary>
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ' The bar is built only once, here, so groups or items added after EndInit never show
            ' in this stub, unlike Infragistics, whose explorer bar draws its groups from its live
            ' collections.
            FlowDirection = FlowDirection.TopDown
            For Each group In Groups
                Controls.Add(New Label With {.Text = group.Text, .AutoSize = True, .Font = New Font(Font, FontStyle.Bold)})
                For Each item In group.Items
                    Dim button As New Button With {.Text = item.Text, .TextImageRelation = TextImageRelation.ImageBeforeText,
                        .Size = New Size(Width - 6, ImageSizeLarge.Height + 8)}
                    Dim image As Image = item.Settings.AppearancesLarge.Appearance?.Image
                    If image IsNot Nothing Then button.Image = New Bitmap(image, ImageSizeLarge)
                    AddHandler button.Click, Sub() RaiseEvent ItemClick(Me, New ItemEventArgs(item))
                    Controls.Add(button)
                Next
            Next
        End Sub
    End Class
End Namespace
