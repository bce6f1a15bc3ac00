Namespace Galnelio.Controls

    ''' <summary>
    ''' A button that shows the text of its TextKey (or TextId) from the program's text table, and
    ''' its own text where the table has none. It shows a picture for each state: normal, under the
    ''' mouse, pressed, disabled and active (Aktiv); with DrawBorder it draws a border in
    ''' BorderColor, and ForeColorHover colours its text under the mouse.
    ''' </summary>
    Public Class ButtonLanguage
        Inherits Button

        ''' <summary>
        ''' The key and the text as last set are both kept, so Anzeigen can rebuild the shown text
        ''' whenever the key, the text or the translate flag changes, in whatever order they are
        ''' set.
        ''' </summary>
        Private m_TextKey As String
        Private m_TextOriginal As String
        Private m_Translate As Boolean = True
        Private m_Aktiv As Boolean
        Private m_DrawBorder As Boolean
        Private m_BorderColor As Color = Color.Black
        Private m_FocusVisible As Boolean = True
        Private m_ForeColor As Color = Color.Empty
        ''' <summary>
        ''' Mouse-over and pressed state, set by the mouse overrides and read by BildAktualisieren
        ''' to choose the picture.
        ''' </summary>
        Private m_MausDarueber As Boolean
        Private m_Gedrueckt As Boolean
        ''' <summary>
        ''' The five state pictures; the base Image only ever holds the one that BildAktualisieren
        ''' picks from them.
        ''' </summary>
        Private m_PictureNormal As Image
        Private m_PictureHover As Image
        Private m_PicturePressed As Image
        Private m_PictureDisabled As Image
        Private m_PictureActive As Image

#Region "Text"

        ''' <summary>
        ''' Setting the key rebuilds the shown text at once from the key and the stored original
        ''' text.
        ''' </summary>
        Public Property TextKey As String
            Get
                Return m_TextKey
            End Get
            Set(ByVal value As String)
                m_TextKey = value
                Anzeigen()
            End Set
        End Property

        ''' <summary>The text key as a number; 0 is none.</summary>
        Public Property TextId As Integer
            Get
                ' Val reads the leading number of the key, so "12" and "12abc" both give 12 and a
                ' key without leading digits gives 0; a leading number beyond the Integer range
                ' makes CInt throw.
                Return CInt(Val(m_TextKey))
            End Get
            Set(ByVal value As Integer)
                ' Zero is ignored, so TextId cannot clear a key that is already set; any other
                ' number is stored as its decimal string.
                If value <> 0 Then TextKey = CStr(value)
            End Set
        End Property

        Public Property FullString As String
            Get
                ' Returns the text as it was set, not the shown text.
                Return m_TextOriginal
            End Get
            Set(ByVal value As String)
                ' Nothing is ignored, so the stored original text cannot be cleared through
                ' FullString.
                If value IsNot Nothing Then Text = value
            End Set
        End Property

        ''' <summary>
        ''' Reading gives the shown text, which after a lookup can differ from what was set; writing
        ''' stores the value as the original and lets Anzeigen decide what is shown.
        ''' </summary>
        Public Overrides Property Text As String
            Get
                Return MyBase.Text
            End Get
            Set(ByVal value As String)
                m_TextOriginal = value
                Anzeigen()
            End Set
        End Property

        Public Property ToolTipText As String
            Get
                ' The tooltip has no field here; it is read and written through HoleToolTip and
                ' SetzeToolTip on this button.
                Return HoleToolTip(Me)
            End Get
            Set(ByVal value As String)
                SetzeToolTip(Me, value)
            End Set
        End Property

        ''' <summary>The resource names of the button's pictures and tooltip.</summary>
        Public Property ResourceGroup As String
        Public Property ResourceKey As String
        Public Property ResourceToolTip As String

        ''' <summary>Whether the text is looked up in the text table.</summary>
        Public Property AutoTranslate As Boolean
            Get
                Return m_Translate
            End Get
            Set(ByVal value As Boolean)
                ' Switching the lookup on or off rebuilds the shown text right away.
                m_Translate = value
                Anzeigen()
            End Set
        End Property

        Private Sub Anzeigen()
            ' MyBase.Text is written directly so the Text override, which would replace the stored
            ' original, is bypassed.
            MyBase.Text = Uebersetze(m_TextKey, m_TextOriginal, m_Translate)
        End Sub

#End Region

#Region "Pictures"

        ''' <summary>
        ''' Setting stores the normal picture instead of showing it directly; reading returns the
        ''' picture shown now, which is the normal one only while no other state picture applies.
        ''' </summary>
        Public Shadows Property Image As Image
            Get
                Return MyBase.Image
            End Get
            Set(ByVal value As Image)
                m_PictureNormal = value
                BildAktualisieren()
            End Set
        End Property

        Public Property PictureNormal As Image
            Get
                Return m_PictureNormal
            End Get
            Set(ByVal value As Image)
                ' Goes through Image so the shown picture is chosen again.
                Image = value
            End Set
        End Property

        Public Property Picture_Standard As Image
            Get
                Return PictureNormal
            End Get
            Set(ByVal value As Image)
                PictureNormal = value
            End Set
        End Property

        ''' <summary>The picture while the mouse is over the button.</summary>
        Public Property PictureHover As Image
            Get
                Return m_PictureHover
            End Get
            Set(ByVal value As Image)
                m_PictureHover = value
                BildAktualisieren()
            End Set
        End Property

        ''' <summary>
        ''' Picture_Hover, OverImage and RolloverImage are other names for PictureHover and share
        ''' its field.
        ''' </summary>
        Public Property Picture_Hover As Image
            Get
                Return PictureHover
            End Get
            Set(ByVal value As Image)
                PictureHover = value
            End Set
        End Property

        Public Property OverImage As Image
            Get
                Return PictureHover
            End Get
            Set(ByVal value As Image)
                PictureHover = value
            End Set
        End Property

        Public Property RolloverImage As Image
            Get
                Return PictureHover
            End Get
            Set(ByVal value As Image)
                PictureHover = value
            End Set
        End Property

        ''' <summary>The picture while the button is pressed.</summary>
        Public Property PicturePressed As Image
            Get
                Return m_PicturePressed
            End Get
            Set(ByVal value As Image)
                m_PicturePressed = value
                BildAktualisieren()
            End Set
        End Property

        ''' <summary>
        ''' Picture_Pressed, PictureDown, PictureClick and PressedImage all forward to
        ''' PicturePressed.
        ''' </summary>
        Public Property Picture_Pressed As Image
            Get
                Return PicturePressed
            End Get
            Set(ByVal value As Image)
                PicturePressed = value
            End Set
        End Property

        Public Property PictureDown As Image
            Get
                Return PicturePressed
            End Get
            Set(ByVal value As Image)
                PicturePressed = value
            End Set
        End Property

        Public Property PictureClick As Image
            Get
                Return PicturePressed
            End Get
            Set(ByVal value As Image)
                PicturePressed = value
            End Set
        End Property

        Public Property PressedImage As Image
            Get
                Return PicturePressed
            End Get
            Set(ByVal value As Image)
                PicturePressed = value
            End Set
        End Property

        Public Property PictureDisabled As Image
            Get
                Return m_PictureDisabled
            End Get
            Set(ByVal value As Image)
                m_PictureDisabled = value
                BildAktualisieren()
            End Set
        End Property

        ''' <summary>The picture while the button is active (Aktiv).</summary>
        Public Property PictureActive As Image
            Get
                Return m_PictureActive
            End Get
            Set(ByVal value As Image)
                m_PictureActive = value
                BildAktualisieren()
            End Set
        End Property

        ''' <summary>
        ''' Another name for PictureActive.
        ''' </summary>
        Public Property SelectedImage As Image
            Get
                Return PictureActive
            End Get
            Set(ByVal value As Image)
                PictureActive = value
            End Set
        End Property

        ''' <summary>
        ''' Aktiv only changes the picture; the active picture is a fallback that a disabled,
        ''' pressed or hover picture, where set, takes precedence over.
        ''' </summary>
        Public Property Aktiv As Boolean
            Get
                Return m_Aktiv
            End Get
            Set(ByVal value As Boolean)
                m_Aktiv = value
                BildAktualisieren()
            End Set
        End Property

        ''' <summary>
        ''' Disabled wins over pressed and pressed over hover; a chosen state whose picture is
        ''' Nothing falls through to the active picture when Aktiv, then to the normal one. Example:
        ''' enabled, mouse over, no hover picture, Aktiv with an active picture gives the active
        ''' picture; disabled while pressed uses the disabled picture or, if that is Nothing, the
        ''' active or normal one, never the pressed one.
        ''' </summary>
        Private Sub BildAktualisieren()
            Dim bild As Image = Nothing
            If Not Enabled Then
                bild = m_PictureDisabled
            ElseIf m_Gedrueckt Then
                bild = m_PicturePressed
            ElseIf m_MausDarueber Then
                bild = m_PictureHover
            End If
            If bild Is Nothing AndAlso m_Aktiv Then bild = m_PictureActive
            MyBase.Image = If(bild, m_PictureNormal)
        End Sub

#End Region

#Region "Border, focus, colours, menu"

        ''' <summary>
        ''' Each of these setters invalidates so OnPaint redraws with the new setting.
        ''' </summary>
        Public Property DrawBorder As Boolean
            Get
                Return m_DrawBorder
            End Get
            Set(ByVal value As Boolean)
                m_DrawBorder = value
                Invalidate()
            End Set
        End Property

        ''' <summary>
        ''' Black by default and used only while DrawBorder is on.
        ''' </summary>
        Public Property BorderColor As Color
            Get
                Return m_BorderColor
            End Get
            Set(ByVal value As Color)
                m_BorderColor = value
                Invalidate()
            End Set
        End Property

        ''' <summary>Whether the button shows that it has the focus.</summary>
        Public Property FocusVisible As Boolean
            Get
                Return m_FocusVisible
            End Get
            Set(ByVal value As Boolean)
                m_FocusVisible = value
                Invalidate()
            End Set
        End Property

        Public Property DrawFocus As Boolean
            Get
                Return FocusVisible
            End Get
            Set(ByVal value As Boolean)
                FocusVisible = value
            End Set
        End Property

        Public Property FokusAnzeigen As Boolean
            Get
                Return FocusVisible
            End Get
            Set(ByVal value As Boolean)
                FocusVisible = value
            End Set
        End Property

        ''' <summary>
        ''' Empty by default; handed to Umfaerben with the mouse state on enter and on leave.
        ''' </summary>
        Public Property ForeColorHover As Color = Color.Empty

        ''' <summary>Whether a click opens the button's ContextMenuStrip below it.</summary>
        Public Property ShowMenu As Boolean

        ''' <summary>
        ''' Cues show only when FocusVisible is on and the base would show them too, so FocusVisible
        ''' can hide them but never force them.
        ''' </summary>
        Protected Overrides ReadOnly Property ShowFocusCues As Boolean
            Get
                Return m_FocusVisible AndAlso MyBase.ShowFocusCues
            End Get
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            ' The border is drawn after the base painting so it lies on top of the button face.
            MyBase.OnPaint(e)
            If m_DrawBorder Then ZeichneRahmen(e.Graphics, Me, m_BorderColor)
        End Sub

        Protected Overrides Sub OnMouseEnter(ByVal e As EventArgs)
            ' The flag is set before BildAktualisieren so it picks the hover picture; OnMouseLeave
            ' clears it in the same order.
            m_MausDarueber = True
            Umfaerben(Me, m_ForeColor, ForeColorHover, True)
            BildAktualisieren()
            MyBase.OnMouseEnter(e)
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As EventArgs)
            m_MausDarueber = False
            Umfaerben(Me, m_ForeColor, ForeColorHover, False)
            BildAktualisieren()
            MyBase.OnMouseLeave(e)
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            ' The pressed flag is cleared again in OnMouseUp; both update the picture before the
            ' base raises its event.
            m_Gedrueckt = True
            BildAktualisieren()
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            m_Gedrueckt = False
            BildAktualisieren()
            MyBase.OnMouseUp(e)
        End Sub

        ''' <summary>
        ''' Enabled is read inside BildAktualisieren, so the disabled picture swaps in and out here.
        ''' </summary>
        Protected Overrides Sub OnEnabledChanged(ByVal e As EventArgs)
            BildAktualisieren()
            MyBase.OnEnabledChanged(e)
        End Sub

        Protected Overrides Sub OnClick(ByVal e As EventArgs)
            ' The base runs first so Click handlers finish before the menu opens; the menu appears
            ' at the left edge just under the button (client y = Height).
            MyBase.OnClick(e)
            If ShowMenu AndAlso ContextMenuStrip IsNot Nothing Then ContextMenuStrip.Show(Me, 0, Height)
        End Sub

#End Region

        ''' <summary>The name of the font family that the button's text is written in.</summary>
        Public Property FontFamily As String
            Get
                Return Font.FontFamily.Name
            End Get
            Set(ByVal value As String)
                ' A new Font is built with the same size and style, since a Font cannot be changed
                ' in place.
                Font = New Font(value, Font.Size, Font.Style)
            End Set
        End Property

    End Class

End Namespace
