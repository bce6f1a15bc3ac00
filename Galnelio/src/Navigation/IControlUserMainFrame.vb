' Contract for main-frame views: activation, a navigation permission check, a status-monitor
' message and a menu-item visibility flag.
Namespace Galnelio.Navigation
    Public Interface IControlUserMainFrame
        Sub setAktiv()
        Sub setDeaktiv()
        Function allowToNavigate() As Boolean
        Function getDescription() As Galnelio.Controls.StatusMonitor.Message
        Function showMenuItemMehrereDaecher() As Boolean
    End Interface
End Namespace
