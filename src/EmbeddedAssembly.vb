Option Strict Off
Option Explicit On
Imports System.IO
Imports System.Reflection

''' <summary>
''' Lädt Bibliotheken, die als eingebettete Ressource in der .exe liegen (My.MyApplication.New), und
''' liefert sie dem AssemblyResolve-Handler. Fehlt eine Ressource, wird die Bibliothek auf dem
''' normalen Weg gesucht; das ist kein Fehler.
''' </summary>
Public Class EmbeddedAssembly

    Private Shared dic As New Dictionary(Of String, Assembly)

    Public Shared Sub Load(ByVal strEmbeddedResource As String, ByVal strFileName As String)
        Dim asmCurrent As Assembly = Assembly.GetExecutingAssembly()
        Dim bytAssembly As Byte()

        Using stm As Stream = asmCurrent.GetManifestResourceStream(strEmbeddedResource)
            If stm Is Nothing Then Exit Sub
            ReDim bytAssembly(CInt(stm.Length) - 1)
            stm.Read(bytAssembly, 0, bytAssembly.Length)
        End Using

        Try
            Dim asmLoad As Assembly = Assembly.Load(bytAssembly)
            SyncLock dic
                dic(asmLoad.FullName) = asmLoad
            End SyncLock
        Catch ex As BadImageFormatException
            ' keine gültige Bibliothek (strFileName) -> normale Suche
        End Try
    End Sub

    Public Shared Function GetAssembly(ByVal strAssemblyFullName As String) As Assembly
        If strAssemblyFullName Is Nothing Then Return Nothing
        SyncLock dic
            If dic.ContainsKey(strAssemblyFullName) Then Return dic(strAssemblyFullName)
            ' Anfrage nur mit dem Kurznamen ("C1.C1Zip.4" statt des vollen Namens)
            Dim strName As String = strAssemblyFullName.Split(","c)(0).Trim()
            For Each asm As Assembly In dic.Values
                If asm.GetName().Name = strName Then Return asm
            Next
        End SyncLock
        Return Nothing
    End Function

End Class
