Imports System.CodeDom.Compiler
Imports System.Xml.Serialization

Namespace Galnelio.ERP
    ''' <summary>
    ''' Additionals is reached without the module name by code in or importing Galnelio.ERP;
    ''' indexing or enumerating it before a dictionary is assigned throws a NullReferenceException,
    ''' so the assignment has to come first.
    ''' </summary>
    Public Module ERPAdditionals
        ''' <summary>
        ''' Shared across the application and has no initialiser, so it stays Nothing until some
        ''' code assigns a dictionary.
        ''' </summary>
        Public Additionals As Dictionary(Of String, String)
    End Module

    Namespace Nasdo

        ''' <summary>
        ''' XML serialisation writes enum members by name under this namespace. Renaming a member
        ''' breaks reading stored XML, while reordering does not.
        ''' </summary>
        <Serializable(), XmlType(Namespace:="http://solarplaner.example/ProjektInfoDefineds"), GeneratedCode("xsd", "2.0.50727.42")>
        Public Enum Gestellsystemtyp
            ''' <summary>
            ''' This is the first member, so it is 0, and an unset field of this type holds
            ''' GALNELIO_EINLAGIG.
            ''' </summary>
            GALNELIO_EINLAGIG
            GALNELIO_AUFSTAENDERUNG
            CALNOVIA_EINLAGIG
            CALNOVIA_ZWEILAGIG
            CALNOVIA_AUFSTAENDERUNG
            CALNOVIA_ALUGRID
            CALNOVIA_ALUGRID_PLUS
            CALNOVIA_ALUGRID_100
            CALNOVIA_ALUGRID_100_PLUS
            CALNOVIA_SINGLEFIX
            CALNOVIA_FIXZ
            RALLATIX_EINLAGIG
            RALLATIX_ZWEILAGIG
            RALLATIX_EINLEGE
            VELTEREX_VARIOSOLE
            VELTEREX_METASOLE
            VELTEREX_CONSOLE
            SCHWEIZER_SOLRIF
        End Enum

        ''' <summary>
        ''' SATTELDACH is 0 here, while in Calnovia.ModEnum.Dachart 0 is Pultdach and Satteldach is
        ''' 1, so converting between the two types by number mixes up roof forms; map them by name
        ''' instead.
        ''' </summary>
        <Serializable(), XmlType(Namespace:="http://solarplaner.example/ProjektInfoDefineds"), GeneratedCode("xsd", "2.0.50727.42")>
        Public Enum Dachart
            SATTELDACH
            PULTDACH
            WALMDACH
            KRUEPPELWALMDACH
            FLACHDACH
        End Enum

    End Namespace

    Namespace StepAhead

        <Serializable(), GeneratedCode("xsd", "2.0.50727.42"), XmlType(Namespace:="http://solarplaner.example/ProjektInfoDefineds")>
        Public Enum BlitzschutzTyp
            ''' <summary>
            ''' This is 0, so an unset field means no lightning protection.
            ''' </summary>
            KEIN_BLITZSCHUTZ
            BLITZSCHUTZ_UESS_1
            BLITZSCHUTZ_UESS_2
            BLITZSCHUTZ_TYP_2
        End Enum

        <Serializable(), GeneratedCode("xsd", "2.0.50727.42"), XmlType(Namespace:="http://solarplaner.example/ProjektInfoDefineds")>
        Public Enum Dachkonstruktion

            PFETTENDACH
            SPARRENDACH
            BETONDACH
            BLECHDACH
            DACHKONSTRUKTION_QUERLATTUNG
            ''' <summary>
            ''' UNBEKANNT is 5 and not the default, so an unset field reads as PFETTENDACH (0)
            ''' instead of unknown.
            ''' </summary>
            UNBEKANNT
        End Enum

    End Namespace

    ''' <summary>
    ''' Unlike the enums above, this XML type belongs to the ArtikelBasics namespace, and an unset
    ''' value is UNIT_STUECK_LANG (0).
    ''' </summary>
    <Serializable(), XmlType(Namespace:="http://solarplaner.example/ArtikelBasics"), GeneratedCode("xsd", "2.0.50727.42")>
    Public Enum Einheit
        UNIT_STUECK_LANG
        UNIT_STANGE_LANG
        UNIT_METER_LANG


    End Enum

End Namespace
