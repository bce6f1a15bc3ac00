/*
 * Holds one postal address of a company or a person, with its contact details and an optional
 * logo, and turns it into display text, compares it and stores it as XML. Every public setter
 * stores its value, raises the modified flag and calls DataChanged, while the demo fillers and
 * parts of Read assign fields directly and so skip both. Write and Read use the same element
 * names, and Read expects the company or person block to list its children in the order Write
 * emits them. The modified flag is cleared only after a full Write or Read, or when Write meets an
 * unknown type.
 */
using System;
using System.Text;
using System.Xml;
using System.Drawing;
using Galnelio.Wirtschaftlichkeit.Helper;

namespace Galnelio.Wirtschaftlichkeit.Data
{
	/// <summary>
	/// Eine Adresse mit Inhalten für ausgehende Rechnungen
	/// </summary>
	public class Address : DocData
	{
		#region Membervariablen

		/// <summary>
		/// Set by the public setters and cleared by Write and Read; it is what IsModified reports.
		/// </summary>
		private bool isModified = false;

		private AddressType type;
		private string logoFileName;
		/// <summary>
		/// Cache for the decoded logo image; it stays null until Logo is first read, and is null
		/// again after a failed load or a LogoFileName change.
		/// </summary>
		private Bitmap logo;
		private string name;
		private string firmenname;
		private string firstName;
		private Sex sex;
		private string street;
		private string zip;
		private string city;
		private string country;
		private string phoneNumber;
		private string eMail;
		private string internet;
		private string fax;
		/// <summary>
		/// Chooses the ToString layout for companies: with it set, the fax line is left out and the
		/// website is shown instead.
		/// </summary>
		private bool _isDemo = false;
		#endregion // Membervariablen

		protected override string SectionTag
		{
			get { return XmlTag.IDENTITY; }
		}

		public Address(DocData parent, bool isDemo)
			: base(parent)
		{
			this._isDemo = isDemo;
			// All strings start empty rather than null, so AddString, Equals and Write can call
			// methods on them on a fresh object; type and sex keep their enum defaults.
			this.name = this.firmenname = this.firstName = this.street = this.zip = this.city = this.country = string.Empty;
			this.phoneNumber = this.eMail = this.internet = this.fax = this.logoFileName = string.Empty;
		}

		#region Eigenschaften

		/// <summary>
		/// Gibt an, ob sich seit dem Laden/Schreiben der Datei etwas geändert hat
		/// </summary>
		public override bool IsModified
		{
			get { return isModified; }
		}

		/// <summary>
		/// Der Typ der Adresse (Firma oder Person)
		/// </summary>
		public AddressType Type
		{
			get { return type; }
			set
			{
				type = value;
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		/// Direkter Zugriff auf das Bild der Logodatei
		/// Bei Fehler liefert er null zurück.
		/// Es wird erst bei Bedarf geladen und dann im Speicher gehalten
		/// </summary>
		public Bitmap Logo
		{
			get
			{
				// A person never has a logo, whatever file name is stored.
				if (type == AddressType.Person)
				{
					return null;
				}
				else
				{
					if (logo != null)
					{
						return logo;
					}

					try
					{
						// A missing or unreadable file, or an empty name, makes the Bitmap
						// constructor throw; the catch turns that into null, and since null is not
						// cached, the next read tries the file again.
						logo = new Bitmap(logoFileName);
					}
					catch (Exception)
					{
						logo = null;
					}
					return logo;
				}
			}
		}

		/// <summary>
		/// Der Dateiname der Logodatei
		/// Bei Änderung wird die Bilddatei zurückgesetzt, damit sie im Cache dem Dateinamen entspricht
		/// </summary>
		public string LogoFileName
		{
			get { return logoFileName; }
			set
			{
				logoFileName = value;
				// Dropping the cached image makes the next Logo read load the new file instead of
				// returning the old picture.
				logo = null;				// Bild wieder freigeben
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		/// Website der Person/Firma
		/// </summary>
		public string Internet
		{
			get { return internet; }
			set
			{
				internet = value;
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		///Firma
		/// </summary>
		public string Firmenname
		{
			get { return firmenname; }
			set
			{
				firmenname = value;
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		/// Der Name der Person (Nachname)
		/// </summary>
		public string Name
		{
			get { return name; }
			set
			{
				name = value;
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		/// Der Vorname
		/// </summary>
		public string FirstName
		{
			get { return firstName; }
			set
			{
				firstName = value;
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		/// Anrede
		/// </summary>
		public Sex Sex
		{
			get { return sex; }
			set
			{
				sex = value;
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		///Adressstraße
		/// </summary>
		public string Street
		{
			get { return street; }
			set
			{
				street = value;
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		/// Postleitzahl
		/// </summary>
		public string Zip
		{
			get { return zip; }
			set
			{
				zip = value;
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		/// Ort-Name
		/// </summary>
		public string City
		{
			get { return city; }
			set
			{
				city = value;
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		///Land
		/// </summary>
		public string Country
		{
			get { return country; }
			set
			{
				country = value;
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		/// Telefonnummer;
		/// </summary>
		public string PhoneNumber
		{
			get { return phoneNumber; }
			set
			{
				phoneNumber = value;
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		/// Faxnummer
		/// </summary>
		public string Fax
		{
			get { return fax; }
			set
			{
				fax = value;
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		/// E-Mail-Adresse
		/// </summary>
		public string EMail
		{
			get { return eMail; }
			set
			{
				eMail = value;
				isModified = true;
				DataChanged();
			}
		}

		/// <summary>
		/// Gibt an, ob es sich um eine Demoversion handelt
		/// </summary>
		public bool isDemo
		{
			get { return _isDemo; }
			// Unlike the other setters, this one neither marks the address modified nor calls
			// DataChanged.
			set { _isDemo = value; }
		}

		#endregion // Eigenschaften

		#region Personalisierung für Demomodus

		/// <summary>
		/// Fills the fields with fixed sample values looked up by key in StringTable; fields are
		/// set directly, so IsModified and DataChanged are not touched.
		/// </summary>
		public void setzeDemoversionBetreiberdaten()
		{
			type = AddressType.Company;
			name = StringTable.GetString("Demofirma");
			firmenname = StringTable.GetString("DemosolarGmbH");
			street = StringTable.GetString("Demostrasse");
			city = StringTable.GetString("Demoort");
			zip = StringTable.GetString("12345");
			sex = Sex.Male;
			eMail = StringTable.GetString("Demomail");
			firstName = StringTable.GetString("Demovorname");
			country = StringTable.GetString("Demoland");
			fax = string.Empty;
			phoneNumber = StringTable.GetString("049123456");
			internet = StringTable.GetString("www.demosolar.de");
		}

		/// <summary>
		/// A second sample set, built the same way as the one above and likewise leaving the
		/// modified flag unchanged.
		/// </summary>
		public void setzeDemoversionBenutzerdaten()
		{
			type = AddressType.Company;
			name = StringTable.GetString("Kunde");
			firmenname = StringTable.GetString("DemosolarGmbH");
			street = StringTable.GetString("XYStraße");
			city = StringTable.GetString("Berlin");
			zip = StringTable.GetString("10000");
			sex = Sex.Male;
			eMail = StringTable.GetString("eMail@eMail.de");			;
			firstName = StringTable.GetString("Vorname");			;
			country = StringTable.GetString("Deutschland");			;
			fax = string.Empty;			;
			phoneNumber = StringTable.GetString("0123456");			;
			internet = StringTable.GetString("www.example.com");
		}
		#endregion	// Personalisierung für Demomodus

		/// <summary>
		/// Hilfsroutine, gibt den Übergabe-String mit angehängtem Trenner zurück.
		/// Ein leerer String oder ein einzelnes Leerzeichen ergibt einen Leerstring.
		/// </summary>
		/// <param name="pString">hinzufügen des Strings</param>
		/// <returns>Ausgabestring</returns>
		private string AddString(string pString)
		{
			string myOut;
			myOut = "";

			// Example: an empty zip and city give zip + ' ' + city = " ", which lands here and
			// adds nothing; "Berlin" would come back as "Berlin  ". The argument must not be null,
			// since Equals is called on it.
			if ((pString.Equals("")) || (pString.Equals(" ")))
			{
				return myOut;
			}
			myOut = pString + "  ";
			return myOut;
		}

		/// <summary>
		/// Gibt die Adresse ausformatiert als String zurück.
		/// </summary>
		/// <returns>Adresszusammenstellung</returns>
		public override string ToString()
		{
			string myOut;

			myOut = "";

			// Company layout: company name, street, zip and city, an optional salutation line,
			// phone, then either fax and e-mail or, in demo mode, e-mail and website; parts are
			// separated by two spaces.
			if (type == AddressType.Company)
			{
				myOut = AddString(firmenname);
				myOut = myOut + AddString(street.ToString());
				myOut = myOut + AddString(zip + ' ' + city);
				// The salutation line is added only if first name or last name is non-empty; a
				// female sex gives "Frau", every other value "Herrn".
				if (((firstName != null) && (!firstName.Equals(""))) || ((name != null) && (!name.Equals(""))))
				{
					if (sex == Sex.Female)
					{
						myOut = myOut + "Frau ";
					}
					else
					{
						myOut = myOut + "Herrn ";
					}
					myOut = myOut + firstName + ' ' + Name + "  ";
				}
				// The phone part is added without AddString, so its label appears even when the
				// number is empty.
				myOut = myOut + StringTable.GetString("Telefon") + ' ' + phoneNumber.ToString() + "  ";

				// Die Fax-Nummer wird bei einer Demoversion nicht angezeigt
				if (!isDemo)
				{
					myOut = myOut + AddString(StringTable.GetString("Fax") + ' ' + fax);
					myOut = myOut + AddString(eMail);
				}
				else
				{
					myOut = myOut + AddString(eMail);
					myOut = myOut + AddString(internet);
				}
			}

			if (type == AddressType.Person)
			{
				if (((firstName != null) && (!firstName.Equals(""))) || ((name != null) && (!name.Equals(""))))
				{
					if (sex == Sex.Female)
					{
						// Plain assignment rather than appending is enough here, because the
						// company branch did not run and myOut is still empty.
						myOut = "Frau ";
					}
					else
					{
						myOut = "Herrn ";
					}
					myOut = myOut + firstName + ' ' + Name + "  ";
				}
				myOut = myOut + AddString(street.ToString());
				myOut = myOut + AddString(zip + ' ' + city);
				// Persons always get the fax part as well; the demo flag only affects the company
				// layout.
				myOut = myOut + StringTable.GetString("Telefon") + ' ' + phoneNumber.ToString() + "  ";
				myOut = myOut + AddString(StringTable.GetString("Fax") + ' ' + fax);
				myOut = myOut + AddString(eMail);
			}

			return myOut;
		}

		/// <summary>
		/// Überschreibt die Equals-Methode.
		/// Dient zum schnellen und einfachen Datenvergleich.
		/// </summary>
		/// <param name="obj">Das zu vergleichende Objekt</param>
		/// <returns>True oder False</returns>
		public override bool Equals(object obj)
		{
			// Überprüfen, ob das übergebene Element eine Adresse ist
			if (obj is Address)
			{
				// Adresse in die lokale Variable holen
				Address EingangObj = (Address)obj;

				// Type prüfen
				if (type != EingangObj.type)
				{
					return false;
				}

				// abhängig vom Typ einzelne Felder prüfen
				switch (type)
				{
					// Persons compare last name, first name and sex; companies compare the logo
					// file name in addition. The company name, fax and website take part in
					// neither case.
					case AddressType.Person:
						if (!this.name.Equals(EingangObj.name)) return false;
						if (!this.firstName.Equals(EingangObj.firstName)) return false;
						if (this.sex != EingangObj.sex) return false;
						break;
					case AddressType.Company:
						if (!this.name.Equals(EingangObj.name)) return false;
						if (!this.logoFileName.Equals(EingangObj.logoFileName)) return false;
						if (!this.firstName.Equals(EingangObj.firstName)) return false;
						if (this.sex != EingangObj.sex) return false;
						break;
					default:
						// A type that is neither Person nor Company never counts as equal, not
						// even to an identical copy.
						return false;
				}

				if (!this.street.Equals(EingangObj.street)) return false;
				if (!this.zip.Equals(EingangObj.zip)) return false;
				if (!this.city.Equals(EingangObj.city)) return false;
				if (!this.country.Equals(EingangObj.country)) return false;
				if (!this.phoneNumber.Equals(EingangObj.phoneNumber)) return false;
				if (!this.eMail.Equals(EingangObj.eMail)) return false;

				return true;
			}
			else
			{
				return false;
			}
		}

		/// <summary>
		/// Überschreibt die GetHashCode Methode
		/// </summary>
		public override int GetHashCode()
		{
			// The hash comes from the base class and does not follow the fields compared in
			// Equals.
			return base.GetHashCode();
		}

		/// <summary>
		/// Schreibt die Daten der Adresse
		/// </summary>
		public override void Write(XmlWriter p_Writer)
		{
			// The type is expressed by the wrapper element, "Firma" or "Person"; Read uses it to
			// set the type back.
			if (this.type == AddressType.Company)
			{
				// Firma
				p_Writer.WriteStartElement("Firma");

				// Vorname
				p_Writer.WriteStartElement("Vorname");
				p_Writer.WriteString(firstName);
				p_Writer.WriteEndElement();

				// Name
				p_Writer.WriteStartElement("Name");
				p_Writer.WriteString(name);
				p_Writer.WriteEndElement();

				// Sex
				p_Writer.WriteStartElement("Sex");
				p_Writer.WriteString(sex.ToString());
				p_Writer.WriteEndElement();

				// Firmenname
				p_Writer.WriteStartElement("Firmenname");
				p_Writer.WriteString(firmenname);
				p_Writer.WriteEndElement();

				// Logo-Dateiname
				p_Writer.WriteStartElement("LogoFilename");
				// The logo is stored by file name only; the image itself is not written.
				p_Writer.WriteString(logoFileName);
				p_Writer.WriteEndElement();

				p_Writer.WriteEndElement();
			}
			else if (this.type == AddressType.Person)
			{
				// Person
				p_Writer.WriteStartElement("Person");

				// Vorname
				p_Writer.WriteStartElement("Vorname");
				p_Writer.WriteString(firstName);
				p_Writer.WriteEndElement();

				// Name
				p_Writer.WriteStartElement("Name");
				p_Writer.WriteString(name);
				p_Writer.WriteEndElement();

				// Sex
				p_Writer.WriteStartElement("Sex");
				p_Writer.WriteString(sex.ToString());
				p_Writer.WriteEndElement();

				p_Writer.WriteEndElement();
			}
			else
			{
				// For an unknown type nothing at all is written, yet the address is still reported
				// as unmodified.
				isModified = false;
				return;
			}

			// Straße
			p_Writer.WriteStartElement("Strasse");
			p_Writer.WriteString(street);
			p_Writer.WriteEndElement();
      
			// Plz
			p_Writer.WriteStartElement("Postleitzahl");
			p_Writer.WriteString(zip.ToString());
			p_Writer.WriteEndElement();
      
			// Stadt
			p_Writer.WriteStartElement("Stadt");
			p_Writer.WriteString(city);
			p_Writer.WriteEndElement();
      
			// Land
			p_Writer.WriteStartElement("Land");
			p_Writer.WriteString(country);
			p_Writer.WriteEndElement();
      
			// Telefonnummer
			p_Writer.WriteStartElement("Telefon");
			p_Writer.WriteString(phoneNumber);
			p_Writer.WriteEndElement();
      
			// Faxnummer
			p_Writer.WriteStartElement("Fax");
			p_Writer.WriteString(fax);
			p_Writer.WriteEndElement();

			// eMail
			p_Writer.WriteStartElement("EMail");
			p_Writer.WriteString(eMail);
			p_Writer.WriteEndElement();

			isModified = false;
			return;
		}
    
		/// <summary>
		/// Liest alle Informationen für die Adresse bis zum Ende-Element aus
		/// </summary>
		public override void Read(XmlReader reader)
		{
			// The reader must stand on the first child of the address section; the loop ends on
			// the next end element without consuming it, so the caller has to read past the
			// closing tag.
			while (reader.NodeType != XmlNodeType.EndElement)
			{
				if (reader.IsStartElement("Firma"))
				{
					// Moves from the "Firma" start tag onto its first child before the optional
					// children are probed.
					reader.Read();
					type = AddressType.Company;

					if (reader.IsStartElement("Vorname"))
					{
						// With a first name present, Name, Sex and Firmenname may follow in that
						// order; each is read only if it is the very next element.
						FirstName = reader.ReadElementString("Vorname");

						if (reader.IsStartElement("Name"))
						{
							Name = reader.ReadElementString("Name");
						}

						if (reader.IsStartElement("Sex"))
						{
							this.Sex = (Sex)Enum.Parse(typeof(Sex), reader.ReadElementString("Sex"), true);
						}

						if (reader.IsStartElement("Firmenname"))
						{
							firmenname = reader.ReadElementString("Firmenname");
						}
					}
					else if (reader.IsStartElement("Name"))
					{
						// Ohne Vorname steht der Firmenname im Element 'Name'
						firmenname = reader.ReadElementString("Name");
					}

					if (reader.IsStartElement("LogoFilename"))
					{
						// Assigned directly, so the cached logo is not cleared here.
						logoFileName = reader.ReadElementString("LogoFilename");
					}

					reader.ReadEndElement();
				}
				else if (reader.IsStartElement("Person"))
				{
					reader.Read();
					type = AddressType.Person;
					// Person blocks have no optional parts: ReadElementString throws if Vorname,
					// Name and Sex are not the next three elements in this order.
					FirstName = reader.ReadElementString("Vorname");
					Name = reader.ReadElementString("Name");
					// The sex text is matched to the enum ignoring case, so "male" and "Male" both
					// load; text that names no member makes Enum.Parse throw.
					this.Sex = (Sex)Enum.Parse(typeof(Sex), reader.ReadElementString("Sex"), true);
					reader.ReadEndElement();
				}
				else if (reader.IsStartElement("Strasse"))
				{
					Street = reader.ReadElementString("Strasse");
				}
				else if (reader.IsStartElement("Postleitzahl"))
				{
					Zip = reader.ReadElementString("Postleitzahl");
				}
				else if (reader.IsStartElement("Stadt"))
				{
					City = reader.ReadElementString("Stadt");
				}
				else if (reader.IsStartElement("Land"))
				{
					Country = reader.ReadElementString("Land");
				}
				else if (reader.IsStartElement("Telefon"))
				{
					PhoneNumber = reader.ReadElementString("Telefon");
				}
				else if (reader.IsStartElement("Fax"))
				{
					// Fax is set on the field and not through the property, so it raises no
					// DataChanged, unlike the neighbouring branches.
					fax = reader.ReadElementString("Fax");
				}
				else if (reader.IsStartElement("EMail"))
				{
					EMail = reader.ReadElementString("EMail");
				}
				else
				{
					// Any element not handled above stops loading with an XmlException whose
					// message comes from the StringTable pattern, filled with the element name.
					throw new XmlException(string.Format(StringTable.GetString("UnbekanntesElement"), reader.Name));
				}
			}

			// The setters above raised the modified flag; clearing it here marks the freshly
			// loaded address as unchanged.
			isModified = false;
			return;
		}
  	}
}
