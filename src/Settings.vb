' Groups three settings sections into one root object that XmlSerializer writes and reads. Each
' section is created when the object is constructed, so a new instance serializes with every
' section present. The ComClass attribute exposes the class to COM under fixed identifiers.
Imports System
Imports System.Xml.Serialization

<Microsoft.VisualBasic.ComClass("BFE852CB-EC87-4B67-AD4A-213D8A25C50F", "4CBC86FE-FB0B-47EF-ADE5-7EDD8FD80B83", "DE095353-B42B-433C-9A74-8713DC6B8A3B")> _
Public Class Settings

  ''' <summary>
  ''' These constants repeat the GUIDs in the ComClass attribute and must stay identical to them to
  ''' keep the COM identity stable.
  ''' </summary>
  Public Const ClassId As String = "BFE852CB-EC87-4B67-AD4A-213D8A25C50F"
  Public Const InterfaceId As String = "4CBC86FE-FB0B-47EF-ADE5-7EDD8FD80B83"
  Public Const EventsId As String = "DE095353-B42B-433C-9A74-8713DC6B8A3B"

  Private _PruefLic As New PruefLic
  Private _PROXYParameter As New PROXYParameter
  Private _ALLGEMEIN As New ALLGEMEIN

  ''' <summary>
  ''' XmlSerializer needs this public parameterless constructor to create instances when loading.
  ''' </summary>
  Public Sub New()
    MyBase.New()
  End Sub

  Public Property PruefLic() As PruefLic
    Get
      Return _PruefLic
    End Get
    Set(ByVal value As PruefLic)
      _PruefLic = value
    End Set
  End Property

  Public Property PROXYParameter() As PROXYParameter
    Get
      Return _PROXYParameter
    End Get
    Set(ByVal value As PROXYParameter)
      _PROXYParameter = value
    End Set
  End Property

  Public Property ALLGEMEIN() As ALLGEMEIN
    Get
      Return _ALLGEMEIN
    End Get
    Set(ByVal value As ALLGEMEIN)
      _ALLGEMEIN = value
    End Set
  End Property

End Class
