Imports System.Globalization
Imports Galnelio.Verschattung.Sonnenstandsalgorithmus

''' <summary>
''' Prints the sun's azimuth and elevation by each algorithm for a date, time and place:
''' Verschattung.exe yyyy-MM-dd HH:mm latitude longitude timezone_h
''' </summary>
Module Program

    Function Main(ByVal args As String()) As Integer
        If args.Length <> 5 Then
            Console.WriteLine("usage: Verschattung yyyy-MM-dd HH:mm latitude longitude timezone_h")
            Return 1
        End If
        ' The two arguments are joined with a space and must match the pattern exactly: four-digit
        ' year, zero-padded month, day and minute, and a 24-hour clock. The offset from UTC comes
        ' only from the timezone argument.
        Dim zeitpunkt As Date = Date.ParseExact(args(0) & " " & args(1), "yyyy-MM-dd HH:mm", CultureInfo.InvariantCulture)
        Dim breite As Double = Double.Parse(args(2), CultureInfo.InvariantCulture)
        Dim laenge As Double = Double.Parse(args(3), CultureInfo.InvariantCulture)
        Dim zeitzone As Double = Double.Parse(args(4), CultureInfo.InvariantCulture)

        For Each algorithmus As Sonnenstandsalgorithmus In {SonnenstandsalgorithmusEnum.DIN5034TEIL2, SonnenstandsalgorithmusEnum.SUNAE, SonnenstandsalgorithmusEnum.SOLPOS}
            Dim azimut As Double
            Dim hoehe As Double
            ' SunPosition writes its results into azimut and hoehe, which are then printed.
            algorithmus.SunPosition(azimut, hoehe, zeitpunkt, breite, laenge, zeitzone)
            ' The algorithm name is left-aligned in 13 characters, and each angle is printed with
            ' two decimals.
            Console.WriteLine(String.Format(CultureInfo.InvariantCulture, "{0,-13} azimuth {1,7:0.00}°  elevation {2,6:0.00}°", algorithmus.Name, azimut, hoehe))
        Next
        Return 0
    End Function

End Module
