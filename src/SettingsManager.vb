' Saves a Settings graph to an XML file and loads it back with XmlSerializer. It also resolves a
' SpecialFolder name to its path. Save and Load each open and close their own stream and share no
' state.
Imports System
Imports System.Xml.Serialization
Imports System.IO

<Microsoft.VisualBasic.ComClass("6FD6B8D1-87E8-4A1B-ABE9-20984CF41C11", "2454F7C6-C5A8-4AB2-AB5F-6C6D01815337", "00542DC3-7670-4E77-B0A5-08B9582A13F9")> _
Public Class SettingsManager

  Public Const ClassId As String = "6FD6B8D1-87E8-4A1B-ABE9-20984CF41C11"
  Public Const InterfaceId As String = "2454F7C6-C5A8-4AB2-AB5F-6C6D01815337"
  Public Const EventsId As String = "00542DC3-7670-4E77-B0A5-08B9582A13F9"

  Public Sub New()
    MyBase.New()
  End Sub

  Public Sub Save(ByVal settings As Settings, ByVal fileName As String)

    If File.Exists(fileName) Then
      Dim xs As XmlSerializer = New XmlSerializer(GetType(Settings))
      Dim fs As Stream = File.Open(fileName, FileMode.Open, FileAccess.Write)
      ' The existing file is emptied first so that a shorter document leaves none of the old
      ' content behind.
      fs.SetLength(0)
      fs.Position = 0
      xs.Serialize(fs, settings)
      fs.SetLength(fs.Position)
      fs.Close()
    Else
      Dim xs As XmlSerializer = New XmlSerializer(GetType(Settings))
      Dim fs As Stream = File.Open(fileName, FileMode.Create, FileAccess.Write)
      xs.Serialize(fs, settings)
      fs.Close()
    End If

  End Sub

  Public Function Load(ByVal fileName As String) As Settings
    Dim xs As XmlSerializer = New XmlSerializer(GetType(Settings))
    ' FileMode.Open throws if the file is missing. The Finally closes the stream even when
    ' Deserialize throws on malformed XML.
    Dim fs As Stream = File.Open(fileName, FileMode.Open, FileAccess.Read)
    Try
      Load = CType(xs.Deserialize(fs), Settings)
    Finally
      fs.Close()
    End Try
  End Function

  Public Function GetSpecialFolder(ByVal folderID As String) As String

    Dim folder As Environment.SpecialFolder

    ' Enum.Parse throws ArgumentException for unknown names. For example, "ApplicationData"
    ' resolves to that folder's path.
    folder = CType([Enum].Parse(GetType(Environment.SpecialFolder), folderID), Environment.SpecialFolder)
    GetSpecialFolder = Environment.GetFolderPath(folder)
  End Function

End Class
