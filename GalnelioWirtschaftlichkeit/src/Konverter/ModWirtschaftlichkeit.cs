/*
 * Holds one shared table control and one shared diagram control for the whole process, each
 * created on its first fill call and then reused. Every fill call assigns the control's Project
 * from GetDataProject of the given Projekt, so the latest call decides what the control shows. The
 * Projekt property reads through the table, so a table fill must come first.
 */
using System;
using System.Collections.Generic;
using Galnelio.Wirtschaftlichkeit.Data;
using Galnelio.Wirtschaftlichkeit.Controls;

namespace Galnelio.Wirtschaftlichkeit.Konverter
{
    public static class ModWirtschaftlichkeit
    {
        /// <summary>
        /// Stays null until a PanelTabelleFuellen overload runs; after that the same instance is
        /// reused on every later call.
        /// </summary>
        private static TableControl _Tabelle;
        public static TableControl Tabelle
        {
            get { return _Tabelle; }
        }

        private static DiagramControl _Diagramm;
        public static DiagramControl Diagramm
        {
            get { return _Diagramm; }
        }

        /// <summary>
        /// Only the table's project is returned; before any table fill Tabelle is null and this
        /// getter throws a NullReferenceException.
        /// </summary>
        public static Data.Project Projekt
        {
            get { return Tabelle.Project; }
        }

        /// <summary>
        /// Stellt die Tabelle auf dem GUI in den Panel 
        /// </summary>
        [Obsolete("Diese Funktion  nicht mehr verwenden. \"NeuFuellenErzwingen\" wird nichtmehr gebraucht. Auf Obsolete gesetzt am 04.10.2010.")]
        public static void PanelTabelleFuellen(Projekt p_Projekt, bool p_NeuFuellenErzwingen, bool p_MarktintegrationsmodelBeruecksichtigen)
        {
            // p_NeuFuellenErzwingen is never read, so this overload does exactly what the
            // two-argument overload does.
            if (_Tabelle == null)
                _Tabelle = new TableControl();
            _Tabelle.Project = p_Projekt.GetDataProject(p_MarktintegrationsmodelBeruecksichtigen);
        }

        public static void PanelTabelleFuellen(Projekt p_Projekt)
        {
            // The market integration model is always taken into account here, so
            // PanelTabelleFuellen(p) equals PanelTabelleFuellen(p, true).
            PanelTabelleFuellen(p_Projekt, true);
        }

        public static void PanelTabelleFuellen(Projekt p_Projekt, bool p_MarktintegrationsmodelBeruecksichtigen)
        {
            if (_Tabelle == null)
                _Tabelle = new TableControl(); // diesmal "NeuFuellenErzwingen" nicht sondern gleich neu erstellen
            // Only Project is replaced on the existing control, so anything holding Tabelle sees
            // the new data.
            _Tabelle.Project = p_Projekt.GetDataProject(p_MarktintegrationsmodelBeruecksichtigen);
        }

        /// <summary>
        /// Stellt das Diagramm auf dem GUI in den Panel 
        /// </summary>
        [Obsolete("Diese Funktion  nicht mehr verwenden. \"NeuFuellenErzwingen\" wird nichtmehr gebraucht. Auf Obsolete gesetzt am 04.10.2010.")]
        public static void PanelDiagrammFuellen(Projekt p_Projekt, bool NeuFuellenErzwingen, bool p_MarktintegrationsmodelBeruecksichtigen)
        {
            if (_Diagramm == null)
                _Diagramm = new DiagramControl();

            _Diagramm.Project = p_Projekt.GetDataProject(p_MarktintegrationsmodelBeruecksichtigen);
        }

        public static void PanelDiagrammFuellen(Projekt p_Projekt)
        {
            // As with the table, the one-argument form passes true for the market integration
            // model.
            PanelDiagrammFuellen(p_Projekt, true);
        }

        public static void PanelDiagrammFuellen(Projekt p_Projekt, bool p_MarktintegrationsmodelBeruecksichtigen)
        {
            if (_Diagramm == null)
                _Diagramm = new DiagramControl(); 

            _Diagramm.Project = p_Projekt.GetDataProject(p_MarktintegrationsmodelBeruecksichtigen);
        }

        public static decimal CalcVerguetung(int p_Jahr, decimal p_Anlagengroesse)
        {
            return 0;
        }

        /// <summary>
        /// Never initialised here, so it is null until the setter assigns a list.
        /// </summary>
        private static List<Kreditkondition> _ListeKreditKonditionen;

        public static List<Kreditkondition> ListeKreditKonditionen
        {
            get { return _ListeKreditKonditionen; }
            set { _ListeKreditKonditionen = value; }
        }
    }
}
