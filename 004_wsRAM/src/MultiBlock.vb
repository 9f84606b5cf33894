' Packs byte blocks into one buffer, each preceded by its Int32 length, and splits such a buffer
' back into a first-in first-out queue.
Imports System.IO

Public Class MultiBlock

#Region "Constants and Members"

  Private m_qBlocks As Queue(Of Byte())

#End Region

#Region "Implementations"

  Public Sub New()
    m_qBlocks = New Queue(Of Byte())()
  End Sub

  Public Sub New(abytData As Byte())
    m_qBlocks = New Queue(Of Byte())()
    Dim iLength As Integer
    Using oStream As New MemoryStream(abytData)
      Using oReader As New BinaryReader(oStream)
        ' Reads length-then-block pairs until the buffer ends; a trailing fragment under four
        ' bytes makes ReadInt32 throw.
        While oStream.Position < oStream.Length
          iLength = oReader.ReadInt32()
          m_qBlocks.Enqueue(oReader.ReadBytes(iLength))
        End While
      End Using
    End Using
  End Sub

#End Region

#Region "Methods"

  Public Function DequeueBlock() As Byte()
    Return m_qBlocks.Dequeue()
  End Function

  Public Sub EnqueueBlock(abytBlock As Byte())
    m_qBlocks.Enqueue(abytBlock)
  End Sub

  Public Function Serialize() As Byte()
    Dim abytResult As Byte(), abytBlock As Byte()
    Using oStream As New MemoryStream()
      Using oWriter As New BinaryWriter(oStream)
        ' Drains the queue, so calling again returns an empty array; a 3-byte block takes 7 bytes.
        While m_qBlocks.Count > 0
          abytBlock = m_qBlocks.Dequeue()
          oWriter.Write(abytBlock.Length)
          oWriter.Write(abytBlock)
        End While
      End Using
      ' Taken after disposing the writer flushes it.
      abytResult = oStream.ToArray()
    End Using
    Return abytResult
  End Function

#End Region

End Class
