' Saves and loads the settings object as XML and holds shared module-level values; Load returns a
' new instance instead of filling the current one.
Imports System
Imports System.IO
Imports System.Xml
Imports System.Xml.Serialization

Public Class settings
Public language As String = "english.lang"
Public Sub Save(Optional File As String = "settings.xml")
Dim Writer As System.IO.StreamWriter
' False overwrites any existing file instead of appending to it.
Writer = New System.IO.StreamWriter(File, False)
Dim ser As New XmlSerializer(Me.GetType())
ser.Serialize(Writer, Me)
Writer.Close()
End Sub

Public Function Load(Optional File As String = "settings.xml")
Dim Reader As System.IO.StreamReader
Reader = New System.IO.StreamReader(File)
Dim ser As New XmlSerializer(Me.GetType())
 Dim cfg As settings
      Try
         ' Malformed XML gives Nothing, but a missing file throws earlier, outside this Try.
         cfg = ser.Deserialize(Reader)
      Catch
         cfg = Nothing
      End Try

Reader.Close()
Return cfg
End Function

End Class

Module variabili
Public Lang As New language
Public TMR0Value As Byte
Public PSValue As Int16
Public Xtal As String
Public Period As String
End Module
