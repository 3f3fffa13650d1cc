Imports System.Reflection
Imports QuadeRex

''' <summary>
''' The program's start: frmHaupt writes both databases on first start, reads the licence state and,
''' with no valid licence, opens the licence wizard and leaves only the Lizenz, RENBEDOR and Info tabs;
''' closing it saves its place once. Settings.xml is the program's own file: kept and put back.
''' </summary>
<Collection("Settings.xml")>
Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder, which Dispose deletes.
    ''' </summary>
    Private ReadOnly strOrdner As String = Path.Combine(Path.GetTempPath(), "QuadeRexStart" & Guid.NewGuid().ToString("N"))
    ''' <summary>
    ''' The database paths and the four connection strings are saved so Dispose can restore them.
    ''' </summary>
    Private ReadOnly strAlt() As String = {strSYSDBPfad, strSYSDBUserPfad, strConnectionRead, strConnectionWrite, strConnectionUserRead, strConnectionUserWrite}
    Private ReadOnly frmHauptAlt As frmHaupt = aktfrmHaupt
    Private ReadOnly strSettingsFile As String = GetSettingsFile()
    ''' <summary>
    ''' The settings file is kept as bytes, or Nothing when none exists. In that case nothing is
    ''' written back.
    ''' </summary>
    Private ReadOnly bytSettingsAlt As Byte() = If(File.Exists(strSettingsFile), File.ReadAllBytes(strSettingsFile), Nothing)

    Public Sub Dispose() Implements IDisposable.Dispose
        If bytSettingsAlt IsNot Nothing Then File.WriteAllBytes(strSettingsFile, bytSettingsAlt)
        aktfrmHaupt = frmHauptAlt
        strSYSDBPfad = strAlt(0) : strSYSDBUserPfad = strAlt(1)
        strConnectionRead = strAlt(2) : strConnectionWrite = strAlt(3)
        strConnectionUserRead = strAlt(4) : strConnectionUserWrite = strAlt(5)
        If Directory.Exists(strOrdner) Then Directory.Delete(strOrdner, True)
    End Sub

    <Fact>
    Public Sub ErsterStartLegtDatenbankenAnUndOeffnetOhneLizenzDenAssistenten()
        strSYSDBPfad = strOrdner & "\common"
        strSYSDBUserPfad = strOrdner & "\user"
        ' Each connection string is rebuilt by replacing the old folder in it with the new one.
        ' This works only where the string contains the folder path literally.
        strConnectionRead = strAlt(2).Replace(strAlt(0), strSYSDBPfad)
        strConnectionWrite = strAlt(3).Replace(strAlt(0), strSYSDBPfad)
        strConnectionUserRead = strAlt(4).Replace(strAlt(1), strSYSDBUserPfad)
        strConnectionUserWrite = strAlt(5).Replace(strAlt(1), strSYSDBUserPfad)

        Dim bolAssistent As Boolean = False
        ' A wizard seen while visible is cancelled at once, and bolAssistent records that it
        ' appeared.
        Using timAssistent As New Timer With {.Interval = 50}
            ' answers the licence wizard the start opens: Abbrechen
            AddHandler timAssistent.Tick, Sub()
                                              Dim frmAssi As frmLizenzAssistent = Application.OpenForms.OfType(Of frmLizenzAssistent)().FirstOrDefault()
                                              If frmAssi IsNot Nothing AndAlso frmAssi.Visible Then
                                                  bolAssistent = True
                                                  GetType(frmLizenzAssistent).GetMethod("butTab1Abbruch_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frmAssi, New Object() {frmAssi, EventArgs.Empty})
                                              End If
                                          End Sub
            timAssistent.Start()
            Using frm As New frmHaupt
                ' The constructor alone has already written both database files, before Show.
                Assert.True(File.Exists(strSYSDBPfad & "\RENBEDORPruef.fgd"))
                Assert.True(File.Exists(strSYSDBUserPfad & "\RENBEDORPruefUser.fgd"))
                frm.Show()
                Dim datEnde As Date = Now.AddSeconds(30)
                ' The loop waits until the wizard was seen and the main window is enabled again
                ' after the modal wizard, with a 30-second limit.
                Do While Not (bolAssistent AndAlso frm.Enabled) AndAlso Now < datEnde
                    Application.DoEvents()
                    Threading.Thread.Sleep(20)
                Loop
                Assert.True(bolAssistent)
                Assert.False(bolSYSAppLizenzGueltig)
                Assert.Equal({"Lizenz", "RENBEDOR", "Info"}, frm.MainUltraToolbarsManager.Ribbon.Tabs.Where(Function(t) t.Visible).Select(Function(t) t.Key))
                ' A fresh database holds no books.
                Assert.Equal(0, dtPruefbuch.Rows.Count)

                ' closing the main window saves its place once and ends there (no Application.Exit loop)
                Dim intSchliessen As Integer = 0
                ' Each FormClosing adds 1, so more than one pass through closing would show here.
                AddHandler frm.FormClosing, Sub() intSchliessen += 1
                ' Known bounds are set so the saved values can be compared with them.
                frm.Bounds = New Rectangle(40, 30, 900, 700)
                frm.Close()
                Assert.Equal(1, intSchliessen)
                ' The settings are read back from the file that the close wrote.
                Dim objAllgemein As ALLGEMEIN = SettingsLaden().ALLGEMEIN
                Assert.Equal(New Rectangle(40, 30, 900, 700), New Rectangle(objAllgemein.FormLeft, objAllgemein.FormTop, objAllgemein.FormWidth, objAllgemein.FormHeight))
            End Using
        End Using
    End Sub

End Class
