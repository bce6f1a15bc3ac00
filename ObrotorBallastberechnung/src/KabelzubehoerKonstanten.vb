Option Explicit On
Option Strict On

Partial Public Class Kabelzubehoer

    ' Elementnamen der XML-Datei
    Private Const ANZAHLDECKEL_NAME As String = "AnzahlDeckel"
    ''' <summary>
    ''' Each constant is the XML element name for one of the fields that Init resets.
    ''' </summary>
    Private Const ANZAHLKABELKLEMMEN_NAME As String = "AnzahlKabelklemmen"
    Private Const ANZAHLREIHENVERBINDER_380_NAME As String = "AnzahlReihenverbinder380"
    Private Const ANZAHLREIHENVERBINDER_680_NAME As String = "AnzahlReihenverbinder680"
    Private Const ANZAHLREIHENVERBINDER_1020_NAME As String = "AnzahlReihenverbinder1020"
    ''' <summary>
    ''' Reading looks up the same element name as writing for the 1020 connector count, because the
    ''' read constant is defined as the write constant.
    ''' </summary>
    Private Const ANZAHLREIHENVERBINDER_1020_READ_NAME As String = ANZAHLREIHENVERBINDER_1020_NAME
    Private Const VERWENDEWERTE_NAME As String = "VerwendeWerte"

    ''' <summary>
    ''' Setzt alle Anzahlen auf 0 und VerwendeWerte auf False.
    ''' </summary>
    Private Shared Sub Init(ByVal p_obj As Kabelzubehoer)
        ' Init is Shared and takes the object as an argument, so it writes straight into that
        ' object's private fields.
        p_obj.m_AnzahlDeckel = 0
        p_obj.m_AnzahlKabelklemmen = 0
        p_obj.m_AnzahlReihenverbinder380 = 0
        p_obj.m_AnzahlReihenverbinder680 = 0
        p_obj.m_AnzahlReihenverbinder1020 = 0
        p_obj.m_VerwendeWerte = False
    End Sub

End Class
