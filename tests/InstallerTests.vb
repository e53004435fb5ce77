Imports System.Collections
Imports System.Configuration.Install
Imports System.Reflection

Public Class InstallerTests

    ''' <summary>
    ''' Ruft wie InstallUtil die geschützten Ereignis-Methoden rund um Install bzw. Commit auf.
    ''' </summary>
    Private Shared Sub RufeAuf(pv_installer As Installer, pv_methode As String, pv_zustand As IDictionary)
        ' Looks up the protected instance method by name on the Installer base type and invokes it
        ' with the shared state dictionary, so the calls follow the order of an install run.
        GetType(Installer).GetMethod(pv_methode, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(pv_installer, {pv_zustand})
    End Sub

    ''' <summary>
    ''' Erst nach dem Commit erscheint der Neustart-Hinweis; der Test schließt die MsgBox selbst.
    ''' </summary>
    <Fact>
    Public Sub CommitZeigtNeustartHinweis()
        Dim hinweise As New List(Of String)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   ' ToList copies the open forms first, because closing a form
                                   ' removes it from Application.OpenForms while it is being
                                   ' enumerated.
                                   For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                                       hinweise.Add(form.Text)
                                       form.Close()
                                   Next
                               End Sub

        Using installer As New InstallerKlasse
            Dim zustand As New Hashtable
            RufeAuf(installer, "OnBeforeInstall", zustand)
            installer.Install(zustand)
            RufeAuf(installer, "OnAfterInstall", zustand)
            Application.DoEvents()
            Assert.Empty(hinweise)

            ' The timer starts only before the commit phase, so Assert.Single counts just the
            ' windows opened from Commit onwards and expects exactly one.
            timer.Start()
            RufeAuf(installer, "OnCommitting", zustand)
            installer.Commit(zustand)
            RufeAuf(installer, "OnCommitted", zustand)
            timer.Stop()
        End Using

        Assert.Single(hinweise)
    End Sub

End Class
