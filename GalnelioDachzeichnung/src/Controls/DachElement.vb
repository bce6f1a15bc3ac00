Namespace Controls
    ''' <summary>
    ''' Element on the roof canvas (RoofElemente). Position and size are held in cm from the upper
    ''' left corner of the roof; the control is drawn at ScaleFactor pixels per cm.
    ''' </summary>
    Public MustInherit Class DachElement
        Inherits System.Windows.Forms.Control

        ''' <summary>
        ''' Position and size are kept in cm. Pixel Bounds are always derived from them and the
        ''' scale.
        ''' </summary>
        Private m_PositionInCM As PointF
        Private m_Groesse_cm As SizeF
        Private m_ScaleFactor As Single
        Private m_Selected As Boolean

        ''' <summary>
        ''' All three values are stored before aktualisiereBounds, which needs each of them.
        ''' ResizeRedraw repaints the control whenever its pixel size changes.
        ''' </summary>
        Protected Sub New(ByVal p_PositionInCM As PointF, ByVal p_ScaleFactor As Single, ByVal p_Groesse_cm As SizeF, Optional ByVal p_RoofElemente As RoofElemente = Nothing)
            Dachflaeche = p_RoofElemente
            ResizeRedraw = True
            m_PositionInCM = p_PositionInCM
            m_ScaleFactor = p_ScaleFactor
            m_Groesse_cm = p_Groesse_cm
            aktualisiereBounds()
        End Sub

        ''' <summary>
        ''' The canvas whose modules make the rows, or Nothing
        ''' </summary>
        Protected ReadOnly Property Dachflaeche As RoofElemente

        Public Property PositionInCM As PointF
            Get
                Return m_PositionInCM
            End Get
            Set(value As PointF)
                ' Every cm or scale setter recomputes Bounds, so the pixel rectangle never lags
                ' behind the cm values.
                m_PositionInCM = value
                aktualisiereBounds()
            End Set
        End Property

        Public Property Groesse_cm As SizeF
            Get
                Return m_Groesse_cm
            End Get
            Set(value As SizeF)
                m_Groesse_cm = value
                aktualisiereBounds()
            End Set
        End Property

        ''' <summary>
        ''' Pixel je cm
        ''' </summary>
        Public Property ScaleFactor As Single
            Get
                Return m_ScaleFactor
            End Get
            Set(value As Single)
                m_ScaleFactor = value
                aktualisiereBounds()
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return m_Selected
            End Get
            Set(value As Boolean)
                m_Selected = value
                ' The control is repainted so the selection colour shows at once.
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property Left_cm As Single
            Get
                Return m_PositionInCM.X
            End Get
        End Property

        Public ReadOnly Property Top_cm As Single
            Get
                Return m_PositionInCM.Y
            End Get
        End Property

        Public ReadOnly Property Right_cm As Single
            Get
                Return m_PositionInCM.X + m_Groesse_cm.Width
            End Get
        End Property

        Public ReadOnly Property Bottom_cm As Single
            Get
                Return m_PositionInCM.Y + m_Groesse_cm.Height
            End Get
        End Property

        ''' <summary>
        ''' Mittelpunkt [cm]
        ''' </summary>
        Public ReadOnly Property M2 As PointF
            Get
                Return New PointF((Left_cm + Right_cm) / 2, (Top_cm + Bottom_cm) / 2)
            End Get
        End Property

        ''' <summary>
        ''' Index of the module row of the canvas, counted from the top, whose middle lies nearest
        ''' to the middle of this element; -1 without canvas or modules.
        ''' </summary>
        Public ReadOnly Property istInReihe As Integer
            Get
                ' Modules are grouped by Top_cm and ordered top-down. Each row's middle is taken
                ' from the first module of its group, so rows of mixed heights use that module
                ' only.
                If Dachflaeche Is Nothing Then Return -1
                Dim reihenMitten As List(Of Single) = Dachflaeche.PVModule.GroupBy(Function(m) m.Top_cm).OrderBy(Function(g) g.Key).Select(Function(g) g.First().M2.Y).ToList()
                Dim naechsteReihe As Integer = -1
                For i As Integer = 0 To reihenMitten.Count - 1
                    ' The strict < keeps the upper row on a tie. Worked numbers: row middles 50
                    ' and 150 with this element's middle at 110 give distances 60 and 40, so the
                    ' result is 1. Without modules the loop never runs and -1 is returned.
                    If naechsteReihe < 0 OrElse Math.Abs(reihenMitten(i) - M2.Y) < Math.Abs(reihenMitten(naechsteReihe) - M2.Y) Then naechsteReihe = i
                Next
                Return naechsteReihe
            End Get
        End Property

        ''' <summary>
        ''' A square element is neither horizontal nor vertical; both checks return False.
        ''' </summary>
        Public Function istHorizontal() As Boolean
            Return m_Groesse_cm.Width > m_Groesse_cm.Height
        End Function

        Public Function IstVertikal() As Boolean
            Return m_Groesse_cm.Height > m_Groesse_cm.Width
        End Function

        ''' <summary>
        ''' Fill colour when not selected.
        ''' </summary>
        Protected MustOverride ReadOnly Property Farbe As Color

        Private Sub aktualisiereBounds()
            ' Position and size are multiplied by ScaleFactor and rounded with CInt. Width and
            ' height are clamped to at least 1 px. Worked numbers: 2 cm at 0.2 px/cm gives 0.4,
            ' which rounds to 0 and becomes 1, so a tiny element keeps a visible size.
            Bounds = New Rectangle(CInt(m_PositionInCM.X * m_ScaleFactor), CInt(m_PositionInCM.Y * m_ScaleFactor),
                                   Math.Max(1, CInt(m_Groesse_cm.Width * m_ScaleFactor)), Math.Max(1, CInt(m_Groesse_cm.Height * m_ScaleFactor)))
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            ' Selected elements fill orange, others fill with the subclass's colour.
            e.Graphics.Clear(If(m_Selected, Color.Orange, Farbe))
            ' The frame is drawn at Width - 1 and Height - 1 so its right and bottom lines fall
            ' inside the control.
            e.Graphics.DrawRectangle(Pens.Black, 0, 0, Width - 1, Height - 1)
            MyBase.OnPaint(e)
        End Sub

    End Class
End Namespace
