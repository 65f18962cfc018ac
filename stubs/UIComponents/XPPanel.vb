' Stand-in for the XPPanel control library (namespace UIComponents), which no registry serves.
' Written from what frmHandHeld's designer sets: panels that paint a caption band with their
' Caption over CaptionGradient in TextColors.Foreground, and their body over PanelGradient.
Namespace UIComponents

    <Flags()> _
    Public Enum CornerType
        TopLeft = 1
        TopRight = 2
    End Enum

    Public Enum XPPanelStyle
        Recessed
    End Enum

    ''' <summary>The two colours a gradient runs between.</summary>
    Public Class GradientColor
        Public Property Start As Color
        Public Property [End] As Color
    End Class

    Public Class PanelTextColors
        Public Property Foreground As Color
    End Class

    Public Class PanelImageItems
        Public Property ImageSet As ImageList
    End Class

    ''' <summary>A panel with a caption band over its body.</summary>
    Public Class XPPanel
        Inherits Panel

        Private Const CaptionHeight As Integer = 25

        Public Sub New(ByVal expandedHeight As Integer)
            Me.ExpandedHeight = expandedHeight
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.SupportsTransparentBackColor, True)
        End Sub

        Public ReadOnly Property ExpandedHeight As Integer
        ''' <summary>
        ''' AnimationRate and IsFixedHeight are only stored in this stub, and no click on the
        ''' caption collapses or expands the panel, unlike the XPPanel library, whose panels
        ''' collapse and expand from their caption.
        ''' </summary>
        Public Property AnimationRate As Integer
        Public Property IsFixedHeight As Boolean
        Public Property Caption As String = ""
        Public Property CaptionCornerType As CornerType
        Public ReadOnly Property CaptionGradient As New GradientColor
        Public Property CaptionGradientMode As LinearGradientMode
        Public Property CaptionUnderline As Color
        Public Property HorzAlignment As StringAlignment
        Public Property VertAlignment As StringAlignment
        Public ReadOnly Property ImageItems As New PanelImageItems
        Public ReadOnly Property PanelGradient As New GradientColor
        Public Property PanelGradientMode As LinearGradientMode
        Public ReadOnly Property TextColors As New PanelTextColors
        Public ReadOnly Property TextHighlightColors As New PanelTextColors
        Public Property XPPanelStyle As XPPanelStyle

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim band As New Rectangle(0, 0, Width, Math.Min(CaptionHeight, Height))
            Dim body As New Rectangle(0, band.Height, Width, Height - band.Height)
            FillGradient(e.Graphics, body, PanelGradient, PanelGradientMode)
            FillGradient(e.Graphics, band, CaptionGradient, CaptionGradientMode)
            Using underline As New Pen(CaptionUnderline), text As New SolidBrush(TextColors.Foreground), format As New StringFormat()
                e.Graphics.DrawLine(underline, 0, band.Bottom - 1, Width, band.Bottom - 1)
                format.Alignment = HorzAlignment
                format.LineAlignment = VertAlignment
                e.Graphics.DrawString(Caption, Font, text, New RectangleF(6, 0, Width - 12, band.Height), format)
            End Using
            If XPPanelStyle = XPPanelStyle.Recessed Then ControlPaint.DrawBorder3D(e.Graphics, ClientRectangle, Border3DStyle.SunkenOuter)
            MyBase.OnPaint(e)
        End Sub

        Friend Shared Sub FillGradient(ByVal g As Graphics, ByVal area As Rectangle, ByVal colors As GradientColor, ByVal mode As LinearGradientMode)
            If colors Is Nothing OrElse area.Width <= 0 OrElse area.Height <= 0 Then Return
            Using brush As New LinearGradientBrush(area, colors.Start, colors.End, mode)
                g.FillRectangle(brush, area)
            End Using
        End Sub
    End Class

    ''' <summary>The scrolling container the panels stand in, painted over its PanelGradient.</summary>
    Public Class XPPanelGroup
        Inherits Panel
        Implements ISupportInitialize

        Public Property PanelGradient As GradientColor

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            SuspendLayout()
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ResumeLayout(True)
        End Sub

        Protected Overrides Sub OnPaintBackground(ByVal e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            XPPanel.FillGradient(e.Graphics, ClientRectangle, PanelGradient, LinearGradientMode.Vertical)
        End Sub
    End Class

End Namespace
