Option Explicit On

Module modForm

    ''' <summary>Öffnen einer Form</summary>
    ''' <remarks>strFormname mit Name der Form <br/>
    ''' frmAktuell mit Handle auf aktuelle Form / Übergeordete Form
    ''' </remarks>
    Public Sub OpenForm(ByVal strFormName As String, ByVal frmAktuell As Form)

        If FormIsLoaded(strFormName, frmAktuell) = False Then
            Dim frmTemp As Form = CreateNamedForm(strFormName)
            Select Case strFormName
                Case Else

                    frmTemp.MdiParent = frmAktuell
                    frmTemp.ControlBox = False
                    frmTemp.StartPosition = FormStartPosition.CenterParent
                    frmTemp.WindowState = FormWindowState.Maximized
                    frmTemp.Show()

            End Select

        End If

    End Sub

    Private Function CreateNamedForm(ByVal strFormName As String) As Form
        For Each t As Type In System.Reflection.Assembly.GetExecutingAssembly().GetTypes()
            If t.Name = strFormName AndAlso GetType(Form).IsAssignableFrom(t) AndAlso Not t.IsAbstract Then
                Return CType(Activator.CreateInstance(t), Form)
            End If
        Next
        Dim frm As New Form
        frm.Name = strFormName
        Return frm
    End Function

    ''' <summary>Check ob Form geöffnet ist</summary>
    ''' <remarks>strFormname mit Name der Form <br/>
    ''' frmAktuell mit Handle auf aktuelle Form / Übergeordete Form
    ''' </remarks>
    Public Function FormIsLoaded(ByVal strFormName As String, ByVal frmAktuell As Form) As Boolean
        FormIsLoaded = False
        For Each frmToCheck As Form In frmAktuell.MdiChildren
            If frmToCheck.Name = strFormName Then
                FormIsLoaded = True
                Exit For
            End If
        Next
    End Function

    ''' <summary>Mehtode um Formular zu verstecken
    ''' </summary>
    ''' <remarks>strFormname > Name vom Formular
    ''' frmAktuell > Handle auf aktuelles Mdi-Hauptformular
    ''' </remarks>
    Public Sub FormHide(ByVal strFormName As String, ByVal frmAktuell As Form)
        For Each frmToCheck As Form In frmAktuell.MdiChildren
            If frmToCheck.Name = strFormName Then
                frmToCheck.Hide()
                Exit Sub
            End If
        Next
    End Sub

    ''' <summary>Mehtode um Formular wieder sichtbar zu machen</summary>
    ''' <remarks>strFormname > Name vom Formular</remarks>
    Public Sub FormHideShow(ByVal strFormName As String)
        For Each frmToCheck As Form In aktfrmHaupt.MdiChildren
            If frmToCheck.Name = strFormName Then
                frmToCheck.Show()
                Exit Sub
            End If
        Next

    End Sub

End Module
