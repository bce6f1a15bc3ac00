Imports System.IO
Imports System.Security.Cryptography
Imports System.Text

Namespace Galnelio.Serialisation

    ''' <summary>
    ''' Writes data compressed and encrypted to a file and reads it back. The cipher is made from
    ''' key and vector only when a file or stream is read or written.
    ''' </summary>
    Public Class Serialisation
        Inherits Galnelio.Practices.ByteTransformation

        Private ReadOnly m_Key As Byte()
        Private ReadOnly m_Vektor As Byte()
        Private ReadOnly m_Algorithmus As SymmetricAlgorithm
        Private ReadOnly m_Puffergroesse As Integer
        Private ReadOnly m_Encoding As Encoding

        Private Sub New(ByVal p_Key As Byte(), ByVal p_Vektor As Byte(), ByVal p_Algorithmus As SymmetricAlgorithm, ByVal p_Puffergroesse As Integer, ByVal p_Encoding As Encoding)
            MyBase.New(p_Key, p_Vektor)
            m_Key = p_Key
            m_Vektor = p_Vektor
            m_Algorithmus = p_Algorithmus
            m_Puffergroesse = p_Puffergroesse
            m_Encoding = p_Encoding
        End Sub

        Public Shared Function create(ByVal p_Key As Byte(), ByVal p_Vektor As Byte(), ByVal p_Algorithmus As SymmetricAlgorithm, ByVal p_Puffergroesse As Integer, ByVal p_Encoding As Encoding) As Serialisation
            Return New Serialisation(p_Key, p_Vektor, p_Algorithmus, p_Puffergroesse, p_Encoding)
        End Function

        Public ReadOnly Property Encoding As Encoding
            Get
                Return m_Encoding
            End Get
        End Property

        ''' <summary>
        ''' Compresses the stream's content, encrypts it and writes it to the file.
        ''' </summary>
        Public Sub saveEncryptCompressFile(ByVal p_Stream As MemoryStream, ByVal p_pathAndFilename As String, ByVal p_Encoding As Encoding)
            File.WriteAllBytes(p_pathAndFilename, Encrypt(Compress(p_Stream.ToArray()), m_Algorithmus.CreateEncryptor(m_Key, m_Vektor)))
        End Sub

        ''' <summary>
        ''' Reads the file, decrypts and decompresses it; the reader's BaseStream holds the plain data.
        ''' </summary>
        Public Function getDecryptedDecompressedFile(ByVal p_pathAndFilename As String, ByVal p_Encoding As Encoding) As StreamReader
            Using stream As New FileStream(p_pathAndFilename, FileMode.Open, FileAccess.Read)
                Return New StreamReader(getDecryptedDecompressedStream(stream, p_Encoding), p_Encoding)
            End Using
        End Function

        Public Function getDecryptedDecompressedStream(ByVal p_Stream As Stream, ByVal p_Encoding As Encoding) As Stream
            Dim data As New MemoryStream()
            p_Stream.CopyTo(data, m_Puffergroesse)
            Return New MemoryStream(Decompress(Decrypt(data.ToArray(), m_Algorithmus.CreateDecryptor(m_Key, m_Vektor))))
        End Function

    End Class

End Namespace
