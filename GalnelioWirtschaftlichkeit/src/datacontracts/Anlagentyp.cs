/*
 * Holds the data of one plant type: a key, multilingual names, a link to a group type, two flags,
 * and three lists of thresholds covering grid feed-in and falling below or exceeding the
 * self-consumption quota. The constructor fills the three lists and the names with empty
 * instances. Every property then reads and writes its backing field without checks, so callers can
 * replace any value, including with null.
 */
using System;
using System.Collections.Generic;
using Galnelio.Wirtschaftlichkeit.models;
using Galnelio.Contracts.models;
using Galnelio.Contracts.datacontracts;

namespace Galnelio.Wirtschaftlichkeit.datacontracts
{
    public class Anlagentyp : IAnlagentyp
    {
        /**
         * @name key	
         * Der Schlüssel des Anlagentyps.
         */
        private string key;

        /**
         * @name name	
         * Die mehrsprachlichen Namen.
         */
        private IMehrsprachlichkeit name;

        /**
         * @name gruppe	
         * Der Anlagentyp für welchen this der Default ist.
         */
        private IAnlagentyp gruppe;

        /**
         * @name defaultInGruppe	
         * Bestimmt, ob die this  in der Gruppe der Default ist.
         */
        private Boolean defaultInGruppe;

        /**
         * @name zusaetzlichesJahr	
         * Bestimmt ein zusätzlich zu wirtschaftlich begrenztes Jahr
         */
        private Boolean zusaetzlichesJahr;

        /**
         * @name schwellenNetzeinspeisung	
         * Eine Liste aller Schwellen, welche die Netzeinspeisung begrenzen.
         */
        private List<ISchwelle> schwellenNetzeinspeisung;

        /**
         * @name schwellenEigenverbrauchsquoteUnterschritten
         *      
         * Eine Liste aller Schwellen, welche die Eigenverbrauchsquote unterschritten.
         */
        private List<ISchwelle> schwellenEigenverbrauchsquoteUnterschritten;

        /**
         * @name schwellenEigenverbrauchsquoteUeberschritten
         *      
         * Eine Liste aller Schwellen, welche die Eigenverbrauchsquote überschritten.
         */
        private List<ISchwelle> schwellenEigenverbrauchsquoteUeberschritten;

        /// <summary>
        /// Starting the three threshold lists empty and the name as a fresh Mehrsprachlichkeit lets
        /// callers add entries at once without null checks; the key stays null and both flags false
        /// until set.
        /// </summary>
        public Anlagentyp()
            : base()
        {
            SchwellenNetzeinspeisung = new List<ISchwelle>();
            SchwellenEigenverbrauchsquoteUeberschritten = new List<ISchwelle>();
            SchwellenEigenverbrauchsquoteUnterschritten = new List<ISchwelle>();
            Name = new Mehrsprachlichkeit();
        }

        #region IAnlagentyp Member

        /// <summary>
        /// The key is stored exactly as given; nothing here enforces uniqueness or a non-null
        /// value.
        /// </summary>
        public string Key
        {
            get
            {
                return key;
            }
            set
            {
                key = value;
            }
        }

        public IMehrsprachlichkeit Name
        {
            get
            {
                return name;
            }
            set
            {
                name = value;
            }
        }

        /// <summary>
        /// Gruppe is a plain reference to another plant type object; setting it does not change
        /// that object's DefaultInGruppe or any other field.
        /// </summary>
        public IAnlagentyp Gruppe
        {
            get
            {
                return gruppe;
            }
            set
            {
                gruppe = value;
            }
        }

        public bool DefaultInGruppe
        {
            get
            {
                return defaultInGruppe;
            }
            set
            {
                defaultInGruppe = value;
            }
        }

        /// <summary>
        /// Backed by the field zusaetzlichesJahr; callers must use the property spelling
        /// zusatzlichesJahr.
        /// </summary>
        public bool zusatzlichesJahr
        {
            get
            {
                return zusaetzlichesJahr;
            }
            set
            {
                zusaetzlichesJahr = value;
            }
        }

        /// <summary>
        /// The getter returns the stored list itself, so adding to it changes this object; the
        /// setter swaps the reference, and null is accepted.
        /// </summary>
        public List<ISchwelle> SchwellenNetzeinspeisung
        {
            get
            {
                return schwellenNetzeinspeisung;
            }
            set
            {
                schwellenNetzeinspeisung = value;
            }
        }

        /// <summary>
        /// Same sharing rule as SchwellenNetzeinspeisung: the list is handed out and replaced by
        /// reference.
        /// </summary>
        public List<ISchwelle> SchwellenEigenverbrauchsquoteUnterschritten
        {
            get
            {
                return schwellenEigenverbrauchsquoteUnterschritten;
            }
            set
            {
                schwellenEigenverbrauchsquoteUnterschritten = value;
            }
        }

        /// <summary>
        /// Same sharing rule as SchwellenNetzeinspeisung: the list is handed out and replaced by
        /// reference.
        /// </summary>
        public List<ISchwelle> SchwellenEigenverbrauchsquoteUeberschritten
        {
            get
            {
                return schwellenEigenverbrauchsquoteUeberschritten;
            }
            set
            {
                schwellenEigenverbrauchsquoteUeberschritten = value;
            }
        }

        #endregion
    }
}
