Namespace Galnelio.Controls

    ''' <summary>
    ''' A group box whose title is the text of its TextKey from the program's text table, or its
    ''' own text where the table has none. It can draw its background (DrawBackground, as a
    ''' gradient with Gradient), its border (DrawBorder), a TitleImage before the title, the title
    ''' as a header bar (_Header), and a bold title under the mouse (ChangeFontStyleOnMouseOver).
    ''' </summary>
    Public Class GroupBoxLanguage
        Inherits System.Windows.Forms.GroupBox

        Private m_TextKey As String
        Private m_TextOriginal As String
        Private m_DrawBackground As Boolean
        ''' <summary>
        ''' The border is on by default; background, gradient and header bar start off.
        ''' </summary>
        Private m_DrawBorder As Boolean = True
        Private m_Gradient As Boolean
        Private m_Header As Boolean
        Private m_TitleImage As Image
        ''' <summary>
        ''' True only while the mouse is over the box and ChangeFontStyleOnMouseOver was on when it
        ''' entered.
        ''' </summary>
        Private m_FettDarueber As Boolean

        Public Property TextKey As String
            Get
                Return m_TextKey
            End Get
            Set(ByVal value As String)
                m_TextKey = value
                Anzeigen()
            End Set
        End Property

        ''' <summary>
        ''' TextID, StringID and TextLanguageKey are other names for TextKey.
        ''' </summary>
        Public Property TextID As String
            Get
                Return TextKey
            End Get
            Set(ByVal value As String)
                TextKey = value
            End Set
        End Property

        Public Property StringID As String
            Get
                Return TextKey
            End Get
            Set(ByVal value As String)
                TextKey = value
            End Set
        End Property

        Public Property TextLanguageKey As String
            Get
                Return TextKey
            End Get
            Set(ByVal value As String)
                TextKey = value
            End Set
        End Property

        Public Property TextOriginal As String
            Get
                Return m_TextOriginal
            End Get
            Set(ByVal value As String)
                m_TextOriginal = value
                Anzeigen()
            End Set
        End Property

        ''' <summary>
        ''' _Text ignores Nothing, while Text passes every value, Nothing included, to TextOriginal.
        ''' </summary>
        Public Property _Text As String
            Get
                Return TextOriginal
            End Get
            Set(ByVal value As String)
                If value IsNot Nothing Then TextOriginal = value
            End Set
        End Property

        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                TextOriginal = value
            End Set
        End Property

        ''' <summary>Whether the title is already in the chosen language, so that it is not looked up.</summary>
        Public Property IsDescriptionTranslated As Boolean

        ''' <summary>Whether the contents scroll where they do not fit.</summary>
        Public Property AutoScroll As Boolean

        Public Property ChangeFontStyleOnMouseOver As Boolean

        Public Property DrawBackground As Boolean
            Get
                Return m_DrawBackground
            End Get
            Set(ByVal value As Boolean)
                m_DrawBackground = value
                Invalidate()
            End Set
        End Property

        Public Property Gradient As Boolean
            Get
                Return m_Gradient
            End Get
            Set(ByVal value As Boolean)
                m_Gradient = value
                Invalidate()
            End Set
        End Property

        Public Property DrawBorder As Boolean
            Get
                Return m_DrawBorder
            End Get
            Set(ByVal value As Boolean)
                m_DrawBorder = value
                Invalidate()
            End Set
        End Property

        Public Property _Header As Boolean
            Get
                Return m_Header
            End Get
            Set(ByVal value As Boolean)
                m_Header = value
                Invalidate()
            End Set
        End Property

        Public Property TitleImage As Image
            Get
                Return m_TitleImage
            End Get
            Set(ByVal value As Image)
                m_TitleImage = value
                Invalidate()
            End Set
        End Property

        Private Sub Anzeigen()
            ' The lookup flag is the inverse of IsDescriptionTranslated; setting that property
            ' does not call Anzeigen, so a change takes effect at the next key or text assignment.
            MyBase.Text = Uebersetze(m_TextKey, m_TextOriginal, Not IsDescriptionTranslated)
        End Sub

        ''' <summary>
        ''' Paints the whole box itself without the base painting. Example: a title 16 pixels high
        ''' puts the border's top edge at y = 8, through the middle of the title, and a title image
        ''' takes a 16 by 16 square at x = 6 plus a 2-pixel gap, so the text starts at x = 24.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim g As Graphics = e.Graphics
            ' The bold font is used for measuring too, so the title area fits the wider bold text;
            ' it is disposed at the end, while the control's own Font is not.
            Dim schrift As Font = If(m_FettDarueber, New Font(Font, FontStyle.Bold), Font)
            Dim titel As Size = TextRenderer.MeasureText(Text, schrift)
            Dim bildBreite As Integer = If(m_TitleImage Is Nothing, 0, titel.Height + 2)
            ' The rectangle starts half a title height down and is one pixel short in width and
            ' height so its right and bottom edges stay inside the client area.
            Dim rahmen As New Rectangle(0, titel.Height \ 2, Width - 1, Height - titel.Height \ 2 - 1)
            If m_DrawBackground Then
                ' A gradient brush cannot be built from an empty rectangle, so a box too short to
                ' give it any height takes the solid fill; the gradient runs from the lightest
                ' tint of BackColor at the top to BackColor at the bottom.
                If m_Gradient AndAlso rahmen.Height > 0 Then
                    Using pinsel As New Drawing2D.LinearGradientBrush(rahmen, ControlPaint.LightLight(BackColor), BackColor, Drawing2D.LinearGradientMode.Vertical)
                        g.FillRectangle(pinsel, rahmen)
                    End Using
                Else
                    Using pinsel As New SolidBrush(BackColor)
                        g.FillRectangle(pinsel, rahmen)
                    End Using
                End If
            End If
            If m_Header Then
                ' The header bar spans the full width and the title's height, in a darker shade of
                ' BackColor.
                Using pinsel As New SolidBrush(ControlPaint.Dark(BackColor))
                    g.FillRectangle(pinsel, 0, 0, Width, titel.Height)
                End Using
            End If
            If m_DrawBorder Then ControlPaint.DrawBorder(g, rahmen, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            Dim titelBereich As New Rectangle(6, 0, bildBreite + titel.Width, titel.Height)
            ' This runs after the border so that, without a header, the title area blanks out the
            ' border line behind the title and its image; with a header the bar already covers it.
            If Not m_Header Then
                Using pinsel As New SolidBrush(BackColor)
                    g.FillRectangle(pinsel, titelBereich)
                End Using
            End If
            ' The image is scaled to a square as high as the title.
            If m_TitleImage IsNot Nothing Then g.DrawImage(m_TitleImage, 6, 0, titel.Height, titel.Height)
            ' Drawn in the same font it was measured with, after the room kept for the image.
            TextRenderer.DrawText(g, Text, schrift, New Point(6 + bildBreite, 0), ForeColor)
            If schrift IsNot Font Then schrift.Dispose()
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            ' Bold is taken from ChangeFontStyleOnMouseOver at the moment of entry and always
            ' cleared on leave; both invalidate so the title is measured and drawn again.
            m_FettDarueber = ChangeFontStyleOnMouseOver
            Invalidate()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            m_FettDarueber = False
            Invalidate()
            MyBase.OnMouseLeave(e)
        End Sub

    End Class

End Namespace
