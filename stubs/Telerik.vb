' Stand-in for Telerik UI for WinForms (Telerik.WinControls, Telerik.WinControls.UI), which no
' package registry serves. Only the members that BraviVik's designers and code call are here,
' each built on the matching Windows Forms control so that it shows and behaves as a control.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace Global.Telerik.WinControls

    Public Enum ElementVisibility
        Visible
        Hidden
        Collapsed
    End Enum

    ''' <summary>An item of a RadStatusStrip: a tool strip host around a plain control.</summary>
    Public Class RadItem
        Inherits ToolStripControlHost

        Public Sub New(ByVal hosted As Control)
            MyBase.New(hosted)
        End Sub

        Public Property Visibility() As ElementVisibility
            Get
                Return If(Visible, ElementVisibility.Visible, ElementVisibility.Hidden)
            End Get
            Set(ByVal value As ElementVisibility)
                Visible = (value = ElementVisibility.Visible)
            End Set
        End Property
    End Class

    ''' <summary>The theme settings of a control's root element; Windows Forms draws the control itself.</summary>
    Public Class RootRadElement
        Public Property ApplyShapeToControl As Boolean
        Public Property MaxSize As System.Drawing.Size
        Public Property StretchVertically As Boolean
    End Class

End Namespace

Namespace Global.Telerik.WinControls.UI

    Public Enum RadStatusBarLayoutStyle
        Overflow
        Stack
    End Enum

    Public Class RadForm
        Inherits Form
        Implements ISupportInitialize

        Public ReadOnly Property RootElement As New RootRadElement

        ''' <summary>
        ''' The designers' coordinates are the layout as shown: their AutoScaleDimensions (6, 13) do
        ''' not match the forms' 9 pt font, so the form is not rescaled for its font.
        ''' </summary>
        Public Shadows Property AutoScaleMode As AutoScaleMode

        ''' <summary>
        ''' A form is laid out only on the thread that made its window. When the collector finalizes a
        ''' form, Mono's Form.Dispose detaches it from its owner and its owned forms (the message boxes
        ''' shown while it was open) and so lays out a form on the finalizer thread, where measuring
        ''' the text of a status label that is itself being finalized fails and ends the program.
        ''' Windows does no such work when it finalizes a form.
        ''' </summary>
        Protected Overrides Sub OnLayout(ByVal levent As LayoutEventArgs)
            If Not InvokeRequired Then MyBase.OnLayout(levent)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadTextBox
        Inherits TextBox
        Implements ISupportInitialize

        Public ReadOnly Property RootElement As New RootRadElement

        ''' <summary>
        ''' The lines of a multi-line box end with vbCrLf, as in the Windows text box; Mono's text box
        ''' gives a typed line break as a lone vbLf.
        ''' </summary>
        Public Overrides Property Text() As String
            Get
                If Not Multiline Then Return MyBase.Text
                Return System.Text.RegularExpressions.Regex.Replace(MyBase.Text, "\r?\n", vbCrLf)
            End Get
            Set(ByVal value As String)
                MyBase.Text = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadLabel
        Inherits Label
        Implements ISupportInitialize

        Public Property TextAlignment() As System.Drawing.ContentAlignment
            Get
                Return TextAlign
            End Get
            Set(ByVal value As System.Drawing.ContentAlignment)
                TextAlign = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadButton
        Inherits Button
        Implements ISupportInitialize

        ''' <summary>A Windows Forms button wraps its text already.</summary>
        Public Property TextWrap As Boolean = True

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadStatusStrip
        Inherits StatusStrip
        Implements ISupportInitialize

        Public Shadows Property LayoutStyle As RadStatusBarLayoutStyle

        ''' <summary>Every item keeps its own width; the callers never let one spring.</summary>
        Public Sub SetSpring(ByVal item As RadItem, ByVal spring As Boolean)
            item.AutoSize = Not spring
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class RadLabelElement
        Inherits RadItem

        Public Sub New()
            MyBase.New(New Label With {.AutoSize = True})
            ' The strip does not size the label it hosts: the label takes its whole text each time it is set.
            AddHandler Control.TextChanged, Sub() Control.Size = Control.PreferredSize
            ControlAlign = System.Drawing.ContentAlignment.MiddleLeft
        End Sub

        Public Property TextWrap As Boolean
    End Class

    Public Class RadProgressBarElement
        Inherits RadItem

        Public Sub New()
            MyBase.New(New ProgressBar)
        End Sub

        Private ReadOnly Property Bar As ProgressBar
            Get
                Return CType(Control, ProgressBar)
            End Get
        End Property

        Public Property Maximum() As Integer
            Get
                Return Bar.Maximum
            End Get
            Set(ByVal value As Integer)
                Bar.Maximum = value
            End Set
        End Property

        Public Property Value1() As Integer
            Get
                Return Bar.Value
            End Get
            Set(ByVal value As Integer)
                Bar.Value = value
            End Set
        End Property

        ' The look of the bar's separators and sweep; a Windows Forms progress bar draws its own.
        Public Property SeparatorColor1 As System.Drawing.Color
        Public Property SeparatorColor2 As System.Drawing.Color
        Public Property SeparatorColor3 As System.Drawing.Color
        Public Property SeparatorColor4 As System.Drawing.Color
        Public Property SeparatorGradientAngle As Integer
        Public Property SeparatorGradientPercentage1 As Single
        Public Property SeparatorGradientPercentage2 As Single
        Public Property SeparatorNumberOfColors As Integer
        Public Property StepWidth As Integer
        Public Property SweepAngle As Integer
    End Class

End Namespace
