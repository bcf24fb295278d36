' Stand-in for Telerik UI for WinForms, which no registry here serves: only the types and members
' that SurferSollabex's dialogs use, each built on the plain Windows Forms type that does the same work.
' Look-only properties (themes, separators, wrapping) are kept as plain properties.
Imports System.ComponentModel

Namespace Telerik.WinControls
    Public Enum ElementVisibility
        Visible
    End Enum

    ''' <summary>An item of a status strip that shows its Text.</summary>
    Public Class RadItem
        Inherits ToolStripStatusLabel

        Public Property TextWrap As Boolean
        Public Property Visibility As ElementVisibility
    End Class
End Namespace

Namespace Telerik.WinControls.Themes
    Public Class TelerikMetroBlueTheme
        Inherits Component
    End Class
End Namespace

Namespace Telerik.WinControls.UI
    Public Class RadLabel
        Inherits Label
        Implements ISupportInitialize

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadTextBox
        Inherits TextBox
        Implements ISupportInitialize

        Public Property ThemeName As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A text box of several lines.</summary>
    Public Class RadTextBoxControl
        Inherits RadTextBox

        Public Sub New()
            Multiline = True
        End Sub
    End Class

    Public Class RadButton
        Inherits Button
        Implements ISupportInitialize

        Public Property ThemeName As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>An entry of a RadDropDownList, listed by its Text.</summary>
    Public Class RadListDataItem
        Public Property Text As String
        Public Property TextWrap As Boolean

        Public Overrides Function ToString() As String
            Return Text
        End Function
    End Class

    Public Class RadDropDownList
        Inherits ComboBox
        Implements ISupportInitialize

        Public Property ThemeName As String
        Public Property AllowShowFocusCues As Boolean
        Public Property AutoCompleteDisplayMember As String
        Public Property AutoCompleteValueMember As String

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadStatusStrip
        Inherits StatusStrip
        Implements ISupportInitialize

        Public Property ThemeName As String

        ''' <summary>Whether the item takes the room that the others leave.</summary>
        Public Sub SetSpring(item As RadItem, spring As Boolean)
            item.Spring = spring
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadLabelElement
        Inherits RadItem
    End Class

    ''' <summary>A status strip item that fills the part Value1 / Maximum of its width behind its Text.</summary>
    Public Class RadProgressBarElement
        Inherits RadItem

        Private progress As Integer
        Public Property Maximum As Integer = 100

        Public Property Value1 As Integer
            Get
                Return progress
            End Get
            Set(value As Integer)
                progress = value
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            e.Graphics.FillRectangle(SystemBrushes.Highlight, 0, 0, CInt(Width * CLng(progress) \ Maximum), Height)
            MyBase.OnPaint(e)
        End Sub

        Public Property SeparatorColor1 As Color
        Public Property SeparatorColor2 As Color
        Public Property SeparatorColor3 As Color
        Public Property SeparatorColor4 As Color
        Public Property SeparatorGradientAngle As Integer
        Public Property SeparatorGradientPercentage1 As Single
        Public Property SeparatorGradientPercentage2 As Single
        Public Property SeparatorNumberOfColors As Integer
        Public Property StepWidth As Integer
        Public Property SweepAngle As Integer
    End Class
End Namespace
