Option Strict On
Option Explicit On


Namespace My.Resources
    
    '''<summary>
    '''  Eine stark typisierte Ressourcenklasse zum Suchen von lokalisierten Zeichenfolgen usw.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Friend Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Gibt die zwischengespeicherte ResourceManager-Instanz zurück, die von dieser Klasse verwendet wird.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("My.Resources.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Überschreibt die CurrentUICulture-Eigenschaft des aktuellen Threads für alle
        '''  Ressourcenzuordnungen, die diese stark typisierte Ressourcenklasse verwenden.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Friend Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Sucht eine lokalisierte Ressource vom Typ System.Drawing.Icon, ähnlich wie (Symbol).
        '''</summary>
        Friend ReadOnly Property icon() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("icon", resourceCulture)
                Return CType(obj, System.Drawing.Icon)
            End Get
        End Property
        Friend ReadOnly Property UI_Ergebnis_Headline() As String
            Get
                Return ResourceManager.GetString("UI_Ergebnis_Headline", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_Ergebnis_ResultText_Server_Message() As String
            Get
                Return ResourceManager.GetString("UI_Ergebnis_ResultText_Server_Message", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_Ergebnis_ResultText_Part1() As String
            Get
                Return ResourceManager.GetString("UI_Ergebnis_ResultText_Part1", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_Ergebnis_ResultText_Part2() As String
            Get
                Return ResourceManager.GetString("UI_Ergebnis_ResultText_Part2", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_Ergebnis_ResultText_Part3() As String
            Get
                Return ResourceManager.GetString("UI_Ergebnis_ResultText_Part3", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_Ergebnis_ResultText_Part4() As String
            Get
                Return ResourceManager.GetString("UI_Ergebnis_ResultText_Part4", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_Ergebnis_ResultText_Part5() As String
            Get
                Return ResourceManager.GetString("UI_Ergebnis_ResultText_Part5", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_Ergebnis_ResultText_Part6() As String
            Get
                Return ResourceManager.GetString("UI_Ergebnis_ResultText_Part6", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_Ergebnis_ResultText_Part7() As String
            Get
                Return ResourceManager.GetString("UI_Ergebnis_ResultText_Part7", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_Ergebnis_ResultText_Part8() As String
            Get
                Return ResourceManager.GetString("UI_Ergebnis_ResultText_Part8", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_Ergebnis_ResultText_Part9() As String
            Get
                Return ResourceManager.GetString("UI_Ergebnis_ResultText_Part9", resourceCulture)
            End Get
        End Property

        Friend ReadOnly Property UI_Ergebnis_ResultText_Part14() As String
            Get
                Return ResourceManager.GetString("UI_Ergebnis_ResultText_Part14", resourceCulture)
            End Get
        End Property
    End Module
End Namespace
