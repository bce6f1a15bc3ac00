/*
 * Holds a set of operating-cost amounts and an input-mode value, and moves them to and from XML.
 * Each constructor calls Init first and then assigns through the properties, so values passed in
 * overwrite whatever Init sets. ReadXml steps through a wrapper element and hands each child
 * element to ReadXmlSelect, which maps element names onto properties. WriteXml emits only the
 * child elements, so the caller writes the wrapper element that ReadXml later expects. The == and
 * != operators compare the amounts value by value, Copy goes through the copy constructor, and
 * GetJaehrlicheBetriebskosten adds seven of the cost items into a yearly sum.
 */
using System;
using System.Xml;
using System.Xml.Serialization;

namespace Galnelio.Wirtschaftlichkeit.Konverter
{
  public partial class Betriebskosten
    {
    /// <summary>
    /// Eingabeart Betriebskosten
    /// </summary>
    private BetriebskostenAngabe m_Betrieskostenart;
    /// <summary>
    /// Backing fields for the public properties below; constructors and the XML code go through the
    /// properties rather than these fields.
    /// </summary>
    private decimal m_Wartung;
    private decimal m_Ueberwachung;
    private decimal m_AbrechnungUndZaehlergebuehr;
    private decimal m_Versicherung;
    private decimal m_Pacht;
    private decimal m_Verwaltungsaufwand;
    private decimal m_Sonstiges;
    private decimal m_PauschalKosten;
    private decimal m_Betiebskostensteigerung;
    private decimal m_Reparaturrueckstellung;
    private decimal m_BetriebskostenProzentual;

    #region Konstruktoren

    /// <summary>
    /// Standardkonstruktor
    /// </summary>
    public Betriebskosten()
    {
      this.Init( this );
    }

    /// <summary>
    /// Kopier-Konstruktor
    /// </summary>
    /// <param name="p_Betriebskosten"></param>
    public Betriebskosten( Betriebskosten p_Betriebskosten )
    {
      // Init runs before the copies, so every value taken from the source replaces what Init set;
      // all twelve values, BetriebskostenProzentual included, are copied.
      this.Init( this );
      this.Betrieskostenart            = p_Betriebskosten.Betrieskostenart;
      this.Wartung                     = p_Betriebskosten.Wartung;
      this.Ueberwachung                = p_Betriebskosten.Ueberwachung;
      this.AbrechnungUndZaehlergebuehr = p_Betriebskosten.AbrechnungUndZaehlergebuehr;
      this.Versicherung                = p_Betriebskosten.Versicherung;
      this.Pacht  = p_Betriebskosten.Pacht;
      this.Verwaltungsaufwand          = p_Betriebskosten.Verwaltungsaufwand;
      this.Sonstiges                   = p_Betriebskosten.Sonstiges;
      this.PauschalKosten              = p_Betriebskosten.PauschalKosten;
      this.Betiebskostensteigerung     = p_Betriebskosten.Betiebskostensteigerung;
      this.Reparaturrueckstellung      = p_Betriebskosten.Reparaturrueckstellung;
      this.BetriebskostenProzentual    = p_Betriebskosten.BetriebskostenProzentual;
    }

    /// <summary>
    /// Konstruktor mit allen notwendigen Objekten
    /// </summary>
    /// <param name="p_Betrieskostenart"></param>
    /// <param name="p_Wartung"></param>
    /// <param name="p_Ueberwachung"></param>
    /// <param name="p_AbrechnungUndZaehlergebuehr"></param>
    /// <param name="p_Versicherung"></param>
    /// <param name="p_Pacht"></param>
    /// <param name="p_Verwaltungsaufwand"></param>
    /// <param name="p_Sonstiges"></param>
    /// <param name="p_PauschalKosten"></param>
    /// <param name="p_Reparaturrueckstellung"></param>
    /// <param name="p_Betiebskostensteigerung"></param>
    public Betriebskosten( BetriebskostenAngabe p_Betrieskostenart, decimal p_Wartung, decimal p_Ueberwachung, decimal p_AbrechnungUndZaehlergebuehr, decimal p_Versicherung, decimal p_Pacht, decimal p_Verwaltungsaufwand, decimal p_Sonstiges, decimal p_PauschalKosten, decimal p_Betiebskostensteigerung, decimal p_Reparaturrueckstellung )
    {
      // Init runs first; the eleven arguments then overwrite their properties, while
      // BetriebskostenProzentual keeps the value it has after Init because no argument sets it.
      this.Init( this );
      this.Betrieskostenart            = p_Betrieskostenart;
      this.Wartung                     = p_Wartung;
      this.Ueberwachung                = p_Ueberwachung;
      this.AbrechnungUndZaehlergebuehr = p_AbrechnungUndZaehlergebuehr;
      this.Versicherung                = p_Versicherung;
      this.Pacht                       = p_Pacht;
      this.Verwaltungsaufwand          = p_Verwaltungsaufwand;
      this.Sonstiges                   = p_Sonstiges;
      this.PauschalKosten              = p_PauschalKosten;
      this.Betiebskostensteigerung     = p_Betiebskostensteigerung;
      this.Reparaturrueckstellung      = p_Reparaturrueckstellung;
    }

    #endregion

    #region XML serialization

    public void ReadXml( XmlReader reader )
    {
      // Any exception while parsing is passed on to the caller, so a malformed file is not taken
      // as read.
      try
      {
        // An empty element such as <Betriebskosten/> has no children; ReadElementString consumes
        // it and the method returns with all properties unchanged.
        if( reader.IsEmptyElement )
        {
          reader.ReadElementString();                             // No sub elements.
          return;
        }

        // The wrapper's name is kept so the loop can recognise the matching end tag, whatever name
        // the caller used for the wrapper.
        string StartTag = reader.LocalName;

        reader.ReadStartElement( StartTag );                      // Skip the start tag of the object.

        // Loops until the reader sits on the end tag of the wrapper; nested elements with the same
        // local name are consumed inside ReadXmlSelect or skipped as whole elements, so they never
        // end the loop early.
        while( !( reader.LocalName == StartTag && reader.NodeType == XmlNodeType.EndElement ) )
        {
          if( reader.NodeType != XmlNodeType.Element )
          {
            // Whitespace, comments and other non-element nodes are stepped over; if the reader
            // reaches the end of input, the method returns without reading an end tag.
            if( !reader.Read() ) return;                          // Read to the next element.
          }
          else if( !ReadXmlSelect( reader ) )
            reader.ReadElementString();                           // Skip unknown elements.
        }

        // Leaves the reader just past the wrapper's end tag, ready for the caller's next sibling
        // element.
        reader.ReadEndElement();                                  // Skip the end tag of the object.
      }
      catch( Exception )
      {
        throw;
      }
    }

    /// <summary>
    /// Reads one child element and returns true if its name is known; on false the reader has not
    /// moved, so ReadXml can skip the element itself.
    /// </summary>
    public bool ReadXmlSelect( XmlReader reader )
    {
      string FieldName = reader.LocalName;
      switch( FieldName )
      {
        // The names ending in _Alt fill the same properties as their plain names; if both forms
        // appear, the one later in the document wins because each case simply assigns. WriteXml
        // never writes the _Alt names.
        case "Versicherung_Alt": Versicherung = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "Pacht_Alt": Pacht = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "Betiebskostensteigerung_Alt": Betiebskostensteigerung = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "Sonstiges_Alt": Sonstiges = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "Reparaturrueckstellung_Alt": Reparaturrueckstellung = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "Wartung_Alt": Wartung = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "Verwaltungsaufwand_Alt": Verwaltungsaufwand = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        // The input mode is stored as an integer and cast back to the enum, matching the integer
        // WriteXml writes; a number with no matching enum member is still accepted by the cast.
        case "Betrieskostenart": Betrieskostenart = ( BetriebskostenAngabe )Helper.XML.ToInt32( reader.ReadElementString() ); break;
        case "Wartung": Wartung = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "Ueberwachung": Ueberwachung = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "AbrechnungUndZaehlergebuehr": AbrechnungUndZaehlergebuehr = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "Versicherung": Versicherung = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "Pacht": Pacht = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "Verwaltungsaufwand": Verwaltungsaufwand = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "Sonstiges": Sonstiges = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "PauschalKosten": PauschalKosten = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "Betiebskostensteigerung": Betiebskostensteigerung = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "Reparaturrueckstellung": Reparaturrueckstellung = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        case "BetriebskostenProzentual": BetriebskostenProzentual = Helper.XML.ToDecimal( reader.ReadElementString() ); break;
        // Unknown names leave the reader on the element so the caller decides how to skip it.
        default: return false;
      }
      return true;
    }

    /// <summary>
    /// Writes one element per value in invariant XML format, e.g. Wartung 1234.5 becomes
    /// &lt;Wartung&gt;1234.5&lt;/Wartung&gt;; the caller must open and close the surrounding
    /// element, as ReadXml expects one.
    /// </summary>
    public void WriteXml( XmlWriter writer )
    {
      // The enum is written as its integer value so ReadXmlSelect can parse it back with ToInt32
      // and cast it.
      writer.WriteElementString( "Betrieskostenart", ( ( int )Betrieskostenart ).ToString() );
      writer.WriteElementString( "Wartung", System.Xml.XmlConvert.ToString( this.Wartung ) );
      writer.WriteElementString( "Ueberwachung", System.Xml.XmlConvert.ToString( this.Ueberwachung ) );
      writer.WriteElementString( "AbrechnungUndZaehlergebuehr", System.Xml.XmlConvert.ToString( this.AbrechnungUndZaehlergebuehr ) );
      writer.WriteElementString( "Versicherung", System.Xml.XmlConvert.ToString( this.Versicherung ) );
      writer.WriteElementString( "Pacht", System.Xml.XmlConvert.ToString( this.Pacht ) );
      writer.WriteElementString( "Verwaltungsaufwand", System.Xml.XmlConvert.ToString( this.Verwaltungsaufwand ) );
      writer.WriteElementString( "Sonstiges", System.Xml.XmlConvert.ToString( this.Sonstiges ) );
      writer.WriteElementString( "PauschalKosten", System.Xml.XmlConvert.ToString( this.PauschalKosten ) );
      writer.WriteElementString( "Betiebskostensteigerung", System.Xml.XmlConvert.ToString( this.Betiebskostensteigerung ) );
      writer.WriteElementString( "Reparaturrueckstellung", System.Xml.XmlConvert.ToString( this.Reparaturrueckstellung ) );
      writer.WriteElementString( "BetriebskostenProzentual", System.Xml.XmlConvert.ToString( this.BetriebskostenProzentual ) );
    }

    #endregion

    #region IPrototypable

    /// <summary>
    /// Vergleich mit einem anderen Objekt
    /// </summary>
    /// <param name="p_obj"></param>
    /// <returns></returns>
    public bool Equals( Betriebskosten p_obj )
    {
      return Betriebskosten.Equals( this, p_obj );
    }

    /// <summary>
    /// Null-safe comparison: two nulls are equal, a single null is unequal. Otherwise eleven values
    /// are compared, every one except BetriebskostenProzentual, and the first mismatch returns
    /// false; decimal.Equals compares numerically, so 1.0m and 1.00m count as equal.
    /// </summary>
    public static bool Equals( Betriebskosten p_objA, Betriebskosten p_objB )
    {
      // Casting to object compares references directly and keeps the overloaded == from calling
      // back into this method.
      if( ( object )p_objA != null )
      {
        if( ( object )p_objB == null )
          return false;
        if( !p_objA.Wartung.Equals( p_objB.Wartung ) )
          return false;
        if( !p_objA.Pacht.Equals( p_objB.Pacht ) )
          return false;
        if( !p_objA.PauschalKosten.Equals( p_objB.PauschalKosten ) )
          return false;
        if( !p_objA.Reparaturrueckstellung.Equals( p_objB.Reparaturrueckstellung ) )
          return false;
        if( !p_objA.Ueberwachung.Equals( p_objB.Ueberwachung ) )
          return false;
        if( !p_objA.Betiebskostensteigerung.Equals( p_objB.Betiebskostensteigerung ) )
          return false;
        if( p_objA.Betrieskostenart != p_objB.Betrieskostenart )
          return false;
        if( !p_objA.Sonstiges.Equals( p_objB.Sonstiges ) )
          return false;
        if( !p_objA.AbrechnungUndZaehlergebuehr.Equals( p_objB.AbrechnungUndZaehlergebuehr ) )
          return false;
        if( !p_objA.Versicherung.Equals( p_objB.Versicherung ) )
          return false;
        if( !p_objA.Verwaltungsaufwand.Equals( p_objB.Verwaltungsaufwand ) )
          return false;
        return true;
      }
      else
      {
        if( ( object )p_objB != null )
          return false;
        return true;
      }
    }

    /// <summary>
    /// Erzeugen eines Objektklons
    /// </summary>
    /// <returns></returns>
    public object Copy()
    {
      // Builds the clone through the copy constructor, so the new object has all twelve values of
      // this one but is a separate instance.
      Betriebskosten New = new Betriebskosten( this );
      return New;
    }

    /// <summary>
    /// Vergleichsoperator
    /// </summary>
    /// <param name="p_objA"></param>
    /// <param name="p_objB"></param>
    /// <returns></returns>
    public static bool operator ==( Betriebskosten p_objA, Betriebskosten p_objB )
    {
      // Value comparison: two distinct objects with the same eleven compared values give true.
      return Betriebskosten.Equals( p_objA, p_objB );
    }

    /// <summary>
    ///  Vergleichsoperator
    /// </summary>
    /// <param name="p_objA"></param>
    /// <param name="p_objB"></param>
    /// <returns></returns>
    public static bool operator !=( Betriebskosten p_objA, Betriebskosten p_objB )
    {
      return !Betriebskosten.Equals( p_objA, p_objB );
    }


    /// <summary>
    /// Defers to object, so this overload tests reference identity and can differ from the result
    /// of ==.
    /// </summary>
    public override bool Equals( object obj )
    {
      return base.Equals( obj );
    }

    /// <summary>
    /// Defers to object, so the hash follows the instance rather than the values that == compares.
    /// </summary>
    public override int GetHashCode()
    {
      return base.GetHashCode();
    }

    public override string ToString()
    {
      return base.ToString();
    }

    #endregion

    #region Eigenschaften

    public BetriebskostenAngabe Betrieskostenart
    {
      get { return m_Betrieskostenart; }
      set { m_Betrieskostenart = value; }
    }

    public decimal Pacht
    {
      get { return m_Pacht; }
      set { m_Pacht = value; }
    }

    public decimal Sonstiges
    {
      get { return m_Sonstiges; }
      set { m_Sonstiges = value; }
    }

    public decimal Wartung
    {
      get { return m_Wartung; }
      set { m_Wartung = value; }
    }

    public decimal Ueberwachung
    {
      get { return m_Ueberwachung; }
      set { m_Ueberwachung = value; }
    }

    public decimal AbrechnungUndZaehlergebuehr
    {
      get { return m_AbrechnungUndZaehlergebuehr; }
      set { m_AbrechnungUndZaehlergebuehr = value; }
    }

    public decimal Versicherung
    {
      get { return m_Versicherung; }
      set { m_Versicherung = value; }
    }

    public decimal Verwaltungsaufwand
    {
      get { return m_Verwaltungsaufwand; }
      set { m_Verwaltungsaufwand = value; }
    }

    public decimal PauschalKosten
    {
      get { return m_PauschalKosten; }
      set { m_PauschalKosten = value; }
    }

    public decimal Betiebskostensteigerung
    {
      get { return m_Betiebskostensteigerung; }
      set { m_Betiebskostensteigerung = value; }
    }

    public decimal Reparaturrueckstellung
    {
      get { return m_Reparaturrueckstellung; }
      set { m_Reparaturrueckstellung = value; }
    }

    public decimal BetriebskostenProzentual
    {
      get { return m_BetriebskostenProzentual; }
      set { m_BetriebskostenProzentual = value; }
    }

    #endregion

    #region Methoden

    /// <summary>
    /// Summieren der Betriebskosten
    /// </summary>
    /// <returns></returns>
    public object GetJaehrlicheBetriebskosten()
    {
      // Adds seven items; PauschalKosten, Betiebskostensteigerung, Reparaturrueckstellung and
      // BetriebskostenProzentual are not part of the sum. Example: Wartung 1200, Versicherung 300,
      // Pacht 500 and the rest 0 give 2000, returned as a boxed decimal that callers must unbox as
      // decimal.
      return this.Wartung + this.Ueberwachung + this.AbrechnungUndZaehlergebuehr + this.Versicherung + this.Pacht + this.Verwaltungsaufwand + this.Sonstiges;
    }
    #endregion
  }
}
