Imports System.Drawing
Imports System.Windows.Forms

Namespace Galnelio.Forms

    ''' <summary>
    ''' Message box with the buttons of a MsgBoxStyle. With a time above 0 seconds it closes itself
    ''' after that time, as if its first button had been pressed.
    ''' </summary>
    Public Class FrmMsgBoxTimer
        Inherits Form

        ''' <summary>
        ''' These texts are protected so that an override of initMsgBoxButtonsText can replace them
        ''' before the buttons are made. Cancel and Abort share one text.
        ''' </summary>
        Protected m_strMsgBoxButton_CANCEL As String = "Abbrechen"
        Protected m_strMsgBoxButton_OK As String = "OK"
        Protected m_strMsgBoxButton_YES As String = "Ja"
        Protected m_strMsgBoxButton_NO As String = "Nein"
        Protected m_strMsgBoxButton_RETRY As String = "Wiederholen"
        Protected m_strMsgBoxButton_ABORT As String = "Abbrechen"
        Protected m_strMsgBoxButton_IGNORE As String = "Ignorieren"

        ''' <summary>
        ''' This holds the default chosen in the constructor until a button click or the timer
        ''' overwrites it.
        ''' </summary>
        Private m_MsgBoxResult As MsgBoxResult
        ''' <summary>
        ''' The timer is declared WithEvents so that the Handles clause binds Tick; it is created
        ''' only for a time above 0.
        ''' </summary>
        Private WithEvents m_Timer As Timer

        Public Sub New(ByVal p_parentForm As Form, ByVal p_prompt As String, ByVal p_msgBoxStyle As MsgBoxStyle, ByVal p_title As String, ByVal p_TimeToClose_sec As Integer)
            ' This runs before the buttons are built, so texts set by an override reach
            ' buttonText. A derived class's field initializers have not run yet at this point.
            initMsgBoxButtonsText()
            Me.Text = p_title
            Me.FormBorderStyle = FormBorderStyle.FixedDialog
            Me.MinimizeBox = False
            Me.MaximizeBox = False
            Me.AutoSize = True
            Me.AutoSizeMode = AutoSizeMode.GrowAndShrink
            Me.StartPosition = If(p_parentForm Is Nothing, FormStartPosition.CenterScreen, FormStartPosition.CenterParent)

            Dim buttons As New List(Of MsgBoxResult)
            ' And 7 keeps only the button group and drops icon and default-button flags. For
            ' example, YesNo (4) Or Question (32) is 36, and 36 And 7 is 4, giving Yes and No.
            ' OkOnly and unmatched values fall to Case Else.
            Select Case p_msgBoxStyle And 7
                Case MsgBoxStyle.OkCancel : buttons.AddRange({MsgBoxResult.Ok, MsgBoxResult.Cancel})
                Case MsgBoxStyle.AbortRetryIgnore : buttons.AddRange({MsgBoxResult.Abort, MsgBoxResult.Retry, MsgBoxResult.Ignore})
                Case MsgBoxStyle.YesNoCancel : buttons.AddRange({MsgBoxResult.Yes, MsgBoxResult.No, MsgBoxResult.Cancel})
                Case MsgBoxStyle.YesNo : buttons.AddRange({MsgBoxResult.Yes, MsgBoxResult.No})
                Case MsgBoxStyle.RetryCancel : buttons.AddRange({MsgBoxResult.Retry, MsgBoxResult.Cancel})
                Case Else : buttons.Add(MsgBoxResult.Ok)
            End Select
            ' This is the result when the window closes without a button: Cancel if offered, else
            ' the first button, e.g. Yes for YesNo.
            m_MsgBoxResult = If(buttons.Contains(MsgBoxResult.Cancel), MsgBoxResult.Cancel, buttons(0))

            Dim layout As New FlowLayoutPanel With {.FlowDirection = FlowDirection.TopDown, .AutoSize = True, .Padding = New Padding(10)}
            ' A maximum height of 0 leaves the height unlimited, so long prompts wrap at 500
            ' pixels.
            layout.Controls.Add(New Label With {.Text = p_prompt, .AutoSize = True, .MaximumSize = New Size(500, 0), .Margin = New Padding(3, 3, 3, 12)})
            Dim buttonPanel As New FlowLayoutPanel With {.AutoSize = True}
            For Each result As MsgBoxResult In buttons
                ' The Tag carries the result that button_Click reads back.
                Dim button As New Button With {.Text = buttonText(result), .Tag = result}
                AddHandler button.Click, AddressOf button_Click
                buttonPanel.Controls.Add(button)
            Next
            layout.Controls.Add(buttonPanel)
            Me.Controls.Add(layout)
            ' The first button is pressed by Enter and is also the one the timer picks.
            Me.AcceptButton = CType(buttonPanel.Controls(0), Button)

            If p_TimeToClose_sec > 0 Then
                m_Timer = New Timer With {.Interval = p_TimeToClose_sec * 1000}
                ' The countdown starts only once the dialog is shown, so the user sees the full
                ' time.
                AddHandler Me.Shown, Sub() m_Timer.Start()
            End If
        End Sub

        ''' <summary>
        ''' The button the user pressed, or the result of closing without one.
        ''' </summary>
        Public ReadOnly Property MsgBoxResult As MsgBoxResult
            Get
                Return m_MsgBoxResult
            End Get
        End Property

        ''' <summary>
        ''' Sets the button texts; derived forms override it to translate them.
        ''' </summary>
        Protected Overridable Sub initMsgBoxButtonsText()
        End Sub

        Public Shared Function showMsgBox(ByVal p_parentForm As Form, ByVal p_prompt As String, ByVal p_msgBoxStyle As MsgBoxStyle, ByVal p_title As String, ByVal p_TimeToClose_sec As Integer) As MsgBoxResult
            Using dialog As New FrmMsgBoxTimer(p_parentForm, p_prompt, p_msgBoxStyle, p_title, p_TimeToClose_sec)
                ' ShowDialog blocks until the dialog closes; the result is read before Using
                ' disposes the form.
                dialog.ShowDialog(p_parentForm)
                Return dialog.MsgBoxResult
            End Using
        End Function

        Private Function buttonText(ByVal p_result As MsgBoxResult) As String
            Select Case p_result
                Case MsgBoxResult.Cancel : Return m_strMsgBoxButton_CANCEL
                Case MsgBoxResult.Yes : Return m_strMsgBoxButton_YES
                Case MsgBoxResult.No : Return m_strMsgBoxButton_NO
                Case MsgBoxResult.Retry : Return m_strMsgBoxButton_RETRY
                Case MsgBoxResult.Abort : Return m_strMsgBoxButton_ABORT
                Case MsgBoxResult.Ignore : Return m_strMsgBoxButton_IGNORE
                ' Ok and any result not listed above get the OK text.
                Case Else : Return m_strMsgBoxButton_OK
            End Select
        End Function

        Private Sub button_Click(ByVal sender As Object, ByVal e As EventArgs)
            m_MsgBoxResult = CType(CType(sender, Button).Tag, MsgBoxResult)
            Me.Close()
        End Sub

        Private Sub m_Timer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Timer.Tick
            ' The timer is stopped first so that Tick cannot fire again while the dialog closes.
            m_Timer.Stop()
            ' The timer takes the first button, not the close default: YesNoCancel yields Yes here
            ' but Cancel on a plain close.
            m_MsgBoxResult = CType(CType(Me.AcceptButton, Button).Tag, MsgBoxResult)
            Me.Close()
        End Sub

    End Class

End Namespace
