' Installer class that installation tools run because of RunInstaller(True); it only nests an
' empty class with a fixed GUID.
#Region "Imports für 'FTToolbox'"

Imports System
Imports System.Configuration.Install
Imports System.ComponentModel
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

#End Region


<RunInstaller(True)> _
Public Class FTToolboxInstaller

	Inherits System.Configuration.Install.Installer

       <Guid("fce1b8a0-2c34-49F4-80F0-0f76ce12dbe6")> _
       Private Class FTToolboxInfo
       End Class

End Class
