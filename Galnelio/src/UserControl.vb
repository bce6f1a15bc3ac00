Namespace Galnelio

    ''' <summary>The base of every page of the program; it disposes of the components that its page's designer creates.</summary>
    Public Class UserControl
        Inherits System.Windows.Forms.UserControl
        Implements Galnelio.Navigation.IControlUserMainFrame, Galnelio.Controls.IReloadable, Galnelio.Language.IControlMultiLanguage

        Protected components As System.ComponentModel.IContainer

        ''' <summary>Public, as the designer of a page that holds another page sets it.</summary>
        Public Shadows Property DoubleBuffered As Boolean
            Get
                Return MyBase.DoubleBuffered
            End Get
            Set(ByVal value As Boolean)
                MyBase.DoubleBuffered = value
            End Set
        End Property

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
            MyBase.Dispose(disposing)
        End Sub

        Public Overridable Sub setAktiv() Implements Galnelio.Navigation.IControlUserMainFrame.setAktiv
            Visible = True
        End Sub

        Public Overridable Sub setDeaktiv() Implements Galnelio.Navigation.IControlUserMainFrame.setDeaktiv
            Visible = False
        End Sub

        Public Overridable Function allowToNavigate() As Boolean Implements Galnelio.Navigation.IControlUserMainFrame.allowToNavigate
            Return ValidateChildren()
        End Function

        ''' <summary>The page's message for the status monitor; Nothing where it has none.</summary>
        Public Overridable Function getDescription() As Galnelio.Controls.StatusMonitor.Message Implements Galnelio.Navigation.IControlUserMainFrame.getDescription
            Return Nothing
        End Function

        ''' <summary>Whether the main window offers the choice among several roofs while the page shows.</summary>
        Public Overridable Function showMenuItemMehrereDaecher() As Boolean Implements Galnelio.Navigation.IControlUserMainFrame.showMenuItemMehrereDaecher
            Return False
        End Function

        Public Overridable Sub ReloadMe() Implements Galnelio.Controls.IReloadable.ReloadMe
            For Each teil As Galnelio.Controls.IReloadable In Teile(Of Galnelio.Controls.IReloadable)(Me)
                teil.ReloadMe()
            Next
        End Sub

        Public Overridable Sub SaveMe() Implements Galnelio.Controls.IReloadable.SaveMe
            For Each teil As Galnelio.Controls.IReloadable In Teile(Of Galnelio.Controls.IReloadable)(Me)
                teil.SaveMe()
            Next
        End Sub

        Public Overridable Sub ResetMe() Implements Galnelio.Controls.IReloadable.ResetMe
            For Each teil As Galnelio.Controls.IReloadable In Teile(Of Galnelio.Controls.IReloadable)(Me)
                teil.ResetMe()
            Next
        End Sub

        Public Overridable Sub setLanguage() Implements Galnelio.Language.IControlMultiLanguage.setLanguage
            For Each teil As Galnelio.Language.IControlMultiLanguage In Teile(Of Galnelio.Language.IControlMultiLanguage)(Me)
                teil.setLanguage()
            Next
        End Sub

        ''' <summary>The controls within p_Control that are a T, the outermost of each branch.</summary>
        Private Shared Iterator Function Teile(Of T As Class)(ByVal p_Control As Control) As IEnumerable(Of T)
            For Each kind As Control In p_Control.Controls
                Dim teil As T = TryCast(kind, T)
                If teil IsNot Nothing Then
                    Yield teil
                Else
                    For Each darin As T In Teile(Of T)(kind)
                        Yield darin
                    Next
                End If
            Next
        End Function

    End Class

End Namespace
