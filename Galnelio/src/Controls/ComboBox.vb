Namespace Galnelio.Controls

    ''' <summary>The program's combo box; while it has the focus it draws its border in ActiveBorderColor.</summary>
    Public Class ComboBox
        Inherits System.Windows.Forms.ComboBox

        ''' <summary>
        ''' Win32 paint message (15); WndProc watches for it to draw the focus border once the
        ''' control has painted itself.
        ''' </summary>
        Private Const WM_PAINT As Integer = &HF

        Public Property ActiveBorderColor As Color = Color.Empty

        ''' <summary>
        ''' The base runs first so the border lands over what the system painted; it is drawn only
        ''' while focused and with a non-empty ActiveBorderColor, so the default Color.Empty draws
        ''' nothing.
        ''' </summary>
        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg = WM_PAINT AndAlso Focused AndAlso Not ActiveBorderColor.IsEmpty Then
                Using g As Graphics = CreateGraphics()
                    ZeichneRahmen(g, Me, ActiveBorderColor)
                End Using
            End If
        End Sub

        ''' <summary>
        ''' Invalidate forces the WM_PAINT that adds the border; OnLostFocus does the same so it is
        ''' painted away.
        ''' </summary>
        Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnGotFocus(e)
        End Sub

        Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
            Invalidate()
            MyBase.OnLostFocus(e)
        End Sub

    End Class

End Namespace
