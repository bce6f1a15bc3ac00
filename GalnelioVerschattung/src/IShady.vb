''' <summary>
''' Diese Klasse ist ein Abstraktions-Objekt, die als Grundklasse für alle Schatten-Objekte dient
''' </summary>
Public MustInherit Class IShady

    ''' <summary>
    ''' The constructor is Protected, so only derived shadow objects can create an instance.
    ''' </summary>
    Protected Sub New()

    End Sub

    ''' <summary>
    ''' The base version only writes a console notice. Every concrete shadow object is expected
    ''' to override it with its own identifier.
    ''' </summary>
    Public Overridable Function getShadyID() As String
        Console.WriteLine("Nicht erlaubte Funktion aufgerufen. Bitte 'getShadyID()' überschreiben. [TODO: ZZ9 Plural Z Alpha Case]")
        Return String.Empty
    End Function

    ''' <summary>
    ''' gibt die Punkte des Schatten-Objektes in der richtigen Reihenfolge zurück 'siehe Abstandsberechnung
    ''' </summary>
    ''' <param name="p_HauptDachFirstHoehe_m">die 
    ''' HauptDachFirstHoehe_m bezeichnet die zusätzliche Höhe (in m) des Daches (als Kat. Dachschräge ohne "First" -> Höhe des 90-Winkels) (ohne gegenüberliegende Traufe)"</param>
    ''' <param name="p_HauptDachBreite_m">die 
    ''' HauptDachBreite_m bezeichnet die Breite des Daches wenn man auf einer Giebelseite steht und einmal nach links und rechts schaut (nur eine Giebelseite)</param>
    ''' <param name="p_HauptDachTiefe_m">die 
    ''' HauptDachTiefe_m bezeichnet die zusätzliche Tiefe (von dem Punkt, wo man auf einer Giebelseite steht, bis zum obersten Punkt der Dachschräge) (mit gegenüberliegender Traufe) </param>
    ''' <param name="p_Neigung_bogenmass">der 
    ''' Neigung_bogenmass bezeichnet die Neigung des Daches, die als Math.Cos(p_Neigung_bogenmass) * p_HauptDachFirstHoehe_m die zusätzliche Höhe berechnet
    ''' ''' siehe vehicle coordinate system; Der Winkel der Neigung ist von 0 bis PI (rechte Hand-Regel um die X-Achse drehen (y-auf-z-Achse drehen)]</param>
    ''' <returns>Point3D[] (X,Y,Z) oder null, falls Faktor 0 ist - Punkte im Uhrzeigersinn; X = Positionsbreite, Y = Tiefe, Z = Höhe wenn man mit Blick auf die Giebelseite zum Schattenobjekt steht;</returns>
    Overridable Function getPoints3DClockwise_m(ByVal p_HauptDachFirstHoehe_m As Double, ByVal p_HauptDachBreite_m As Double, ByVal p_HauptDachTiefe_m As Double, ByVal p_Neigung_bogenmass As Double) As Point3D()
        ' The base version returns Nothing, and getPoints3DAnticlockwise_m passes that Nothing
        ' straight on. Derived classes must override this to return the outline in clockwise
        ' order.
        Console.WriteLine("Nicht erlaubte Funktion aufgerufen. Bitte 'Punkteberechnung' überschreiben. [TODO: ZZ9 Plural Z Alpha Case]")
        Return Nothing
    End Function

    ''' <summary>
    ''' The default is Nothing, not an empty array. Callers must check for Nothing before they
    ''' iterate.
    ''' </summary>
    Overridable Function getFurtherShadyObjects() As IShady()
        Return Nothing
    End Function

    ''' <summary>
    ''' gibt die Punkte des Schatten-Objektes in der richtigen Reihenfolge entgegen den Uhrzeigersinn (Anti-) zurück aus der Funktion 'getPoints3DClockwise_m(...)'
    ''' </summary>
    ''' <param name="p_HauptDachFirstHoehe_m">die 
    ''' HauptDachFirstHoehe_m bezeichnet die zusätzliche Höhe (in m) des Daches (als Kat. Dachschräge ohne "First" -> Höhe des 90-Winkels) (ohne gegenüberliegende Traufe)"</param>
    ''' <param name="p_HauptDachBreite_m">die
    ''' HauptDachBreite_m bezeichnet die Breite des Daches wenn man auf einer Giebelseite steht und einmal nach links und rechts schaut (nur eine Giebelseite)</param>
    ''' <param name="p_HauptDachTiefe_m">die
    ''' HauptDachTiefe_m bezeichnet die zusätzliche Tiefe (von dem Punkt, wo man auf einer Giebelseite steht, bis zum obersten Punkt der Dachschräge) (mit gegenüberliegender Traufe) </param>
    ''' <param name="p_Neigung_bogenmass">der
    ''' Neigung_bogenmass bezeichnet die Neigung des Daches, die als Math.Cos(p_Neigung_bogenmass) * p_HauptDachFirstHoehe_m die zusätzliche Höhe berechnet
    ''' ''' siehe vehicle coordinate system; Der Winkel der Neigung ist von 0 bis PI (rechte Hand-Regel um die X-Achse drehen (y-auf-z-Achse drehen)]</param>
    ''' <returns>Point3D[] (X,Y,Z) oder null, falls Faktor 0 ist - Punkte gegen den Uhrzeigersinn; X = Positionsbreite, Y = Tiefe, Z = Höhe wenn man mit Blick auf die Giebelseite zum Schattenobjekt steht;</returns>
    Function getPoints3DAnticlockwise_m(ByVal p_HauptDachFirstHoehe_m As Double, ByVal p_HauptDachBreite_m As Double, ByVal p_HauptDachTiefe_m As Double, ByVal p_Neigung_bogenmass As Double) As Point3D()
        ' This reverses the clockwise outline but keeps the same starting point. For example,
        ' [P0, P1, P2, P3] becomes [P0, P3, P2, P1], so index 0 means the same corner in both
        ' orders.
        Dim clockwise_pts() As Point3D = getPoints3DClockwise_m(p_HauptDachFirstHoehe_m, p_HauptDachBreite_m, p_HauptDachTiefe_m, p_Neigung_bogenmass)
        ' A missing outline stays missing instead of becoming an empty list.
        If clockwise_pts Is Nothing Then Return Nothing
        Dim anticlockwise_pts As New List(Of Point3D)
        ' An empty array gives an empty result, and a single point gives just that point.
        For i As Integer = 0 To clockwise_pts.Length - 1
            If i = 0 Then
                anticlockwise_pts.Add(clockwise_pts(0))
            Else
                ' For i = 1 this takes the last element, and for i = Length - 1 it takes
                ' element 1. Together these walk the tail backwards.
                anticlockwise_pts.Add(clockwise_pts(clockwise_pts.Length - i))
            End If
        Next
        Return anticlockwise_pts.ToArray()
    End Function

End Class
