/*
 * Constructors and initialisers for the converter's partial classes: empty constructors, and copy
 * constructors that build a new object from an existing one. Projekt rebuilds its cost, financing
 * and project-data parts through their own copy constructors but shares the self-consumption part.
 * Kreditkondition chains to its full constructor and then fills a fresh variant list with copies.
 * The Init methods set single fields to a starting value.
 */
using System.Collections.Generic;
using Galnelio.Wirtschaftlichkeit.Konverter.Typ;

namespace Galnelio.Wirtschaftlichkeit.Konverter
{
    // The constructor and Init pieces of the partial converter classes.

    public partial class Projekt
    {
        public Projekt()
        {
        }

        /// <summary>
        /// Copies the parts of a project; the self-consumption part is shared.
        /// </summary>
        public Projekt(Projekt p_Projekt)
        {
            m_MarktintegrationsmodelBeruecksichtigen = p_Projekt.m_MarktintegrationsmodelBeruecksichtigen;
            // A part that is null in the source is skipped and stays at its default in the copy.
            if (p_Projekt.m_WirtBetriebskosten != null)
                m_WirtBetriebskosten = new Betriebskosten(p_Projekt.m_WirtBetriebskosten);
            if (p_Projekt.m_WirtFinanzierung != null)
                m_WirtFinanzierung = new Finanzierung(p_Projekt.m_WirtFinanzierung);
            if (p_Projekt.m_WirtProjektdaten != null)
                m_WirtProjektdaten = new Projektdaten(p_Projekt.m_WirtProjektdaten);
            // The reference is taken as is, so changes made through either project show in both.
            m_WirtEigenstromnutzung = p_Projekt.m_WirtEigenstromnutzung;
        }
    }

    public partial class Kontakt
    {
        public Kontakt()
        {
        }

        /// <summary>
        /// Every field is assigned directly from the source, field by field.
        /// </summary>
        public Kontakt(Kontakt p_Kontakt)
        {
            m_Anrede = p_Kontakt.m_Anrede;
            m_Titel = p_Kontakt.m_Titel;
            m_VorName = p_Kontakt.m_VorName;
            m_Name = p_Kontakt.m_Name;
            m_Strasse = p_Kontakt.m_Strasse;
            m_Postleitzahl = p_Kontakt.m_Postleitzahl;
            m_Postfach = p_Kontakt.m_Postfach;
            m_Ort = p_Kontakt.m_Ort;
            m_Land = p_Kontakt.m_Land;
            m_Telefon = p_Kontakt.m_Telefon;
            m_Fax = p_Kontakt.m_Fax;
            m_Mobil = p_Kontakt.m_Mobil;
            m_Email = p_Kontakt.m_Email;
        }
    }

    public partial class Kreditkondition
    {
        /// <summary>
        /// An annuity loan paid monthly, with no variants yet.
        /// </summary>
        public Kreditkondition()
            : this(string.Empty, 100m, Tilgungsart.Annuitaet, Tilgungsfrequenz.Monatlich, false, 0m, string.Empty, new List<Variante>())
        {
        }

        /// <summary>
        /// The chained constructor gets an empty list, so the copy never shares the source's list.
        /// </summary>
        public Kreditkondition(Kreditkondition p_Kreditkondition)
            : this(p_Kreditkondition.Bezeichnung, p_Kreditkondition.Auszahlungskurs, p_Kreditkondition.Tilgungsart,
                   p_Kreditkondition.Tilgungsfrequenz, p_Kreditkondition.Zinssteigerung, p_Kreditkondition.ZinssteigerungsRate,
                   p_Kreditkondition.Beschreibung, new List<Variante>())
        {
            // Each variant is rebuilt through its copy constructor; an empty source list leaves
            // the copy's list empty.
            foreach (Variante variante in p_Kreditkondition.VariantenListe)
                VariantenListe.Add(new Variante(variante));
        }
    }

    public partial class Variante
    {
        private void Init()
        {
            m_Name = string.Empty;
        }
    }

    public partial class Betriebskosten
    {
        private void Init(Betriebskosten p_Betriebskosten)
        {
            // This writes to the object passed in, not to this instance, setting its cost entry to
            // the detailed mode.
            p_Betriebskosten.m_Betrieskostenart = BetriebskostenAngabe.Detalliert;
        }
    }
}
