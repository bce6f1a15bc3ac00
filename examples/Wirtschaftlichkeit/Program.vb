Imports System.Globalization
Imports System.Xml
Imports Galnelio.Wirtschaftlichkeit.Konverter

''' <summary>
''' Reads the economics of a project file of the program (Projektdaten, Finanzierung,
''' Betriebskosten) and prints its key figures and the first years of its liquidity plan:
''' Wirtschaftlichkeit.exe project.xml
''' </summary>
Module Program

    Function Main(ByVal args As String()) As Integer
        If args.Length <> 1 Then
            Console.WriteLine("usage: Wirtschaftlichkeit project.xml")
            Return 1
        End If
        Dim init As New WirtschaftlichkeitInit()

        Dim projekt As New Projekt()
        Using reader As New XmlTextReader(args(0))
            reader.MoveToContent()
            projekt.ReadXml(reader)
        End Using
        ' Without a preset tariff in the file, the statutory one of the plant is taken.
        If projekt.WirtProjektdaten IsNot Nothing AndAlso projekt.WirtProjektdaten.EinspeiseverguetungVoreinstellungen = 0 Then
            projekt.WirtProjektdaten.EinspeiseverguetungVoreinstellungen = projekt.GetEinspeiseverguetungAufdach_ct_pro_kWh() / 100
        End If
        Dim p As Galnelio.Wirtschaftlichkeit.Data.Project = projekt.GetDataProject()

        Dim inv As CultureInfo = CultureInfo.InvariantCulture
        Console.WriteLine(String.Format(inv, "plant                {0:0.00} kWp from {1:00}/{2}, {3} years", p.Installation.Size, p.Installation.Month, p.Installation.Year, p.LastYear))
        Console.WriteLine(String.Format(inv, "feed-in tariff       {0:0.0000} EUR/kWh", p.Installation.Payment))
        Console.WriteLine(String.Format(inv, "investment           {0,12:0.00} EUR", p.InvestmentCosts()))
        Console.WriteLine(String.Format(inv, "own capital          {0,12:0.00} EUR", p.OwnCapital()))
        Console.WriteLine(String.Format(inv, "net present value    {0,12:0.00} EUR", p.CapitalValue()))
        ' The project gives the smallest decimal where the rate cannot be found.
        Dim zinsfuss As Decimal = p.GetInternerZinsfuss()
        Console.WriteLine(If(zinsfuss = Decimal.MinValue, "internal rate        none", String.Format(inv, "internal rate        {0,12:0.00} %", zinsfuss)))
        Console.WriteLine(String.Format(inv, "return on investment {0,12:0.00} %", p.DynamicROI()))
        Try
            Console.WriteLine(String.Format(inv, "payback              {0,12:0} years", p.DynamicAmortisation()))
        Catch ex As Exception
            Console.WriteLine("payback              none within the period")
        End Try

        Console.WriteLine()
        Console.WriteLine("year        production       income  running costs      credits        taxes    liquidity      account")
        For year As Integer = 0 To Math.Min(5, p.LastYear)
            Dim credits As Decimal = 0
            For i As Integer = 0 To p.Financing.CreditCount - 1
                credits += p.CreditPayment(i, year)
            Next
            ' Year 0 is the investment, year 1 the year of commissioning.
            Dim label As String = If(year = 0, "invest", (p.Installation.Year + year - 1).ToString(inv))
            Console.WriteLine(String.Format(inv, "{0,-6} {1,15:0} {2,12:0.00} {3,14:0.00} {4,12:0.00} {5,12:0.00} {6,12:0.00} {7,12:0.00}",
                                            label, p.Production(year), p.Income(year), p.RunningCostsLiq(year),
                                            credits, p.TaxPayment(year), p.Liquidity(year), p.AccountBalance(year)))
        Next
        Return 0
    End Function

End Module
