namespace Galnelio.Wirtschaftlichkeit.Konverter
{
    using System;
    using System.Xml;
    using System.Xml.Schema;
    using System.Xml.Serialization;

    /// <summary>
    /// Die Basisklasse für alle WIRTSCHAFTLICHKEIT-Elemente. Felder und Attribute und Kindelemente müssen in den abgeleiteten Klassen eingefügt werden.
    /// </summary>
    /// <seealso cref="System.Xml.Serialization.IXmlSerializable" />
    public class BasisKlasse : IXmlSerializable, ICloneable, IEquatable<BasisKlasse>
    {
        /// <summary>
        /// Initializes a new instance of the <see cref="BasisKlasse"/> class.
        /// </summary>
        public BasisKlasse()
        {
        }

        /// <summary>
        /// Initializes a new instance of the <see cref="BasisKlasse"/> class.
        /// </summary>
        /// <param name="p_Basisklasse">Die zu kopierende Basisklasse.</param>
        public BasisKlasse(BasisKlasse p_Basisklasse) : this()
        {
        }

        /// <summary>
        /// Gets Instanz von <see cref="XmlSchema"/>.
        /// </summary>
        /// <returns>Instanz von <see cref="XmlSchema"/>.</returns>
        public XmlSchema GetSchema()
        {
            // Returning null is the usual value for IXmlSerializable.GetSchema. The XML shape is
            // defined only by ReadXml, WriteXml and the overrides of ReadXMLSelect.
            return null;
        }

        /// <summary>
        /// Extrahiert die XML-Daten zu diesem Objekt.
        /// </summary>
        /// <param name="reader">Die Instanz von <see cref="XmlReader"/>, die die Daten enthält.</param>
        public void ReadXml(XmlReader reader)
        {
            // Exception Handling aktiviert
            try
            {
                // prüfen, ob das aktuelle Element ein End-Tag hat.
                if (reader.IsEmptyElement == false)
                {
                    // das aktuelle Element enthält Kindelemente und/oder Text.

                    // den Namen des aktuellen Elements merken.
                    string s_Name = reader.LocalName;

                    // das Start-Element lesen.
                    reader.ReadStartElement(s_Name);

                    // so lange weitermachen, bis das Element-Ende des aktuellen Elements erreicht ist.
                    while (!(s_Name == reader.LocalName & reader.NodeType == XmlNodeType.EndElement))
                    {
                        // Only element nodes go to derived types. Text, whitespace, comments and
                        // other node kinds are passed over with Read, so a derived class never
                        // sees loose text inside this element.
                        if (reader.NodeType == XmlNodeType.Element)
                        {
                            // prüfen, ob die Eigenschaften aus XML geschrieben werden soll.
                            // wird das Element ausgewertet, dann ist die Weiterverarbeitung bereits im abgeleiteteten Element erfolgt.
                            if (this.ReadXMLSelect(reader) == true)
                            {
                                // The derived ReadXMLSelect must move the reader past the element
                                // it handled before returning true. The loop goes on from the
                                // reader's current node without advancing it, so if the reader is
                                // still on the same element it is offered again and again.
                                continue;
                            }

                            // das aktuelle Element ist unbekannt.
                            // jetzt zum nächsten Element springen.
                            reader.Skip();
                        }
                        else
                        {
                            // zum nächsten Knoten springen.
                            if (reader.Read() == false)
                            {
                                // die Struktur des XML-Dokuments entspricht nicht der vorgeschriebenen Struktur.
                                return;
                            }
                        }
                    }

                    // das Element-Ende wurde erreicht.
                    // das Ende-Element muss noch gelesen werden.
                    reader.ReadEndElement();
                }
                else
                {
                    // das aktuelle Element enthält keine Kindelemente und keinen Text.

                    // das aktuelle Element lesen.
                    reader.ReadElementString();
                }
            }
            // Exception Handling
            catch (Exception p_ex)
            {
                // die Exception ausgeben
                Console.WriteLine(p_ex.Message + "\n" + p_ex.StackTrace);
            }
        }

        /// <summary>
        /// Schreibt die Artikeldefinition als XML.
        /// </summary>
        /// <param name="writer">Die Instanz von <see cref="XmlWriter"/>, die die Daten enthält.</param>
        public virtual void WriteXml(XmlWriter writer)
        {
        }

        /// <summary>
        /// Extrahiert die XML-Daten des aktuellen Knotens zu diesem Objekt.
        /// </summary>
        /// <param name="p_reader">Die Instanz von <see cref="XmlReader" />, die die Daten enthält.</param>
        /// <returns>ist der Wert <c>true</c> enthält, dann wurde das Element verarbeitet, ansonsten wird der Knoten vom Eltern-Element verarbeitet.</returns>
        public virtual bool ReadXMLSelect(XmlReader p_reader)
        {
            // das Element wurde zum Auswerten an das Eltern-Element zurückgegeben
            return false;
        }

        /// <summary>
        /// Prüft die beiden Objekte auf Gleichheit. Die Anzahl der Informationen, die gleich sein müssen hängt stark vom Typ des Objektes ab.
        /// </summary>
        /// <param name="p_objA">Das erste zu prüfende Objekt.</param>
        /// <param name="p_objB">Das zweite zu prüfende Objekt.</param>
        /// <returns><c>true</c>, wenn beide Objekte gleichen Wert haben, sonst ist der Rückgabewert <c>false</c>.</returns>
        public static new bool Equals(object p_objA, object p_objB)
        {
            // Typ-Prüfung. Wenn beide Objekte den gleichen Verweis haben, dann ist die Gleicheit natürlich gegeben!
            if (object.ReferenceEquals(p_objA, p_objB))
            {
                // der Verweis der Objekte ist gleich.
                // beide Objekte sind auf den gleichen Verweis.
                // also ist die Gleicheit der Objekt selbstverständlich gegeben!
                return true;
            }

            // die Parameter auf Referenz prüfen.
            if (p_objA == null || p_objB == null)
            {
                // einer der beiden Parameter ist eine Null-Referenz.
                // mindestens eine der Objekte enthält eine Null-Referenz.
                return false;
            }

            // jetzt die Typen der beiden Objekte prüfen.
            return p_objA.GetType().Equals(p_objB.GetType());
        }

        /// <summary>
        /// Der == Vergeleich für zwei Objekte wird ausgeführt.
        /// </summary>
        /// <param name="p_objA">Instanz des <see cref="BasisKlasse"/>-Objektes.</param>
        /// <param name="p_objB">Instanz des <see cref="BasisKlasse"/>-Objektes.</param>
        /// <returns><c>true</c>, wenn beide Objekte gleichen Wert haben, sonst ist der Rückgabewert <c>false</c>.</returns>
        public static bool operator ==(BasisKlasse p_objA, BasisKlasse p_objB)
        {
            // This calls the static Equals(object, object) of this class. It checks for the same
            // reference first, then returns false when one side is null, then compares runtime
            // types. Two separate instances of the same derived type therefore compare as equal,
            // whatever their fields hold. Casting to object before the call would be needed to
            // avoid calling this operator again.
            return Equals(p_objA, p_objB);
        }

        /// <summary>
        /// Der != Vergeleich für zwei Objekte wird ausgeführt.
        /// </summary>
        /// <param name="p_objA">Instanz des <see cref="BasisKlasse"/>-Objektes.</param>
        /// <param name="p_objB">Instanz des <see cref="BasisKlasse"/>-Objektes.</param>
        /// <returns><c>true</c>, wenn beide Objekte ungleich sind, sonst ist der Rückgabewert <c>false</c>.</returns>
        public static bool operator !=(BasisKlasse p_objA, BasisKlasse p_objB)
        {
            // This is defined through ==, so both operators always give opposite results. A
            // derived class that changes == keeps != consistent only if it goes through this
            // operator.
            return !(p_objA == p_objB);
        }

        /// <summary>
        /// Erzeugt eine Kopie dieser Instanz.
        /// </summary>
        /// <returns>Eine Kopie dieser Instanz.</returns>
        public virtual object Clone()
        {
            // The copy constructor copies no state, and the result's runtime type is always
            // BasisKlasse. A derived class must override Clone and call its own copy constructor,
            // or the copy loses both its type and its data.
            return new BasisKlasse(this);
        }

        /// <summary>
        /// Return the hash code for this <see cref="BasisKlasse"/> object.
        /// </summary>
        /// <returns>Der Hashcode dieser Instanz.</returns>
        public override int GetHashCode()
        {
            // The hash code comes from object, so it depends on the instance and not on the
            // runtime type that Equals compares.
            return base.GetHashCode();
        }

        /// <summary>
        /// Prüft, ob die beiden Objekte gleichen Wert haben. Die Anzahl der Informationen, die gleich sein müssen hängt stark vom Typ des Objektes ab.
        /// </summary>
        /// <param name="obj">Zu vergleichendes Objekt mit der Instanz des <see cref="BasisKlasse"/>-Objektes.</param>
        /// <returns><c>true</c>, wenn beide Objekte gleichen Wert haben, sonst ist der Rückgabewert <c>false</c></returns>
        public override bool Equals(object obj)
        {
            // This delegates to the static type-based comparison with this object as the first
            // argument. A null argument gives false, and an object of another runtime type gives
            // false even when it derives from the same base.
            return Equals(this, obj);
        }

        /// <summary>
        /// Gibt dieses Objekt als Zeichenfolge aus.
        /// </summary>
        /// <returns>Die Zeichenfolge dieses Objektes.</returns>
        public override string ToString()
        {
            // A derived class that needs a readable text form must override this. Otherwise the
            // output is the default one from object.
            return base.ToString();
        }

        /// <summary>
        /// Prüft, ob die beiden Objekte gleichen Wert haben. Die Anzahl der Informationen, die gleich sein müssen hängt stark vom Typ des Objektes ab.
        /// </summary>
        /// <param name="other">Die Instanz des <see cref="BasisKlasse"/>-Objektes.</param>
        /// <returns><c>true</c>, wenn beide Objekte gleichen Wert haben, sonst ist der Rückgabewert <c>false</c></returns>
        public bool Equals(BasisKlasse other)
        {
            return Equals(this, other);
        }
    }
}
