Imports System.ComponentModel
Imports System.Configuration.Install
Imports System.Windows.Forms

''' <summary>
''' Eine Installationsroutine, die den Benutzer nach der Installation auf spezielle Probleme hinweist.
''' </summary>
''' <remarks></remarks>
<RunInstaller(True)> Public Class InstallerKlasse
    Inherits System.Configuration.Install.Installer

    'Überschreibt Dispose, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally runs the base Dispose even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Komponenten-Designer benötigt.
    Private components As System.ComponentModel.IContainer


    'Hinweis: Die folgende Prozedur ist für den Komponenten-Designer erforderlich.
    'Das Bearbeiten ist nur über den Komponenten-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        components = New System.ComponentModel.Container
    End Sub

    ''' <summary>
    ''' Wird gebraucht, um der FTToolbox letzte Hinweise mit auf den Weg zu geben.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' InitializeComponent creates the components container that Dispose later releases.
        MyBase.New()

        'Dieser Aufruf ist für den Komponenten-Designer erforderlich.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Wird von VB.Net gebraucht, zeigt eine MsgBox an und soll den Nutzer über die Installation eines Elements hinweisen.
    ''' </summary>
    ''' <param name="pv_sender">Wer möchte der MsgBox was mitgeben?</param>
    ''' <param name="pv_args">Was wird an die MsgBox weitergegeben.</param>
    ''' <remarks></remarks>
    Private Sub InstallerKlasse_Committed(ByVal pv_sender As Object, ByVal pv_args As System.Configuration.Install.InstallEventArgs) Handles Me.Committed
        ' Runs in the Committed event, so it appears only after the whole install has been
        ' committed, not on rollback. SystemModal keeps the box above all windows so the
        ' restart notice is not hidden behind the setup. The caption comes from the assembly
        ' title.
        MsgBox("Um die FTToolbox nutzen zu können, müssen Sie nach der Installation der FTToolbox einen Neustart des " & _
               "Computers durchführen!", _
               MsgBoxStyle.Critical Or MsgBoxStyle.SystemModal, _
               My.Application.Info.Title)
    End Sub
End Class
