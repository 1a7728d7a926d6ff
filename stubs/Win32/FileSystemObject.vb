' Stand-in for the "Scripting.FileSystemObject" object that CreateObject makes in
' src/frmPreferencesSetup.EventHandlers.vb; Mono's CreateObject finds a class by its ProgId in the calling assembly.
' Only the member the code calls: FolderExists.
Option Strict Off
Option Explicit On
Imports System.Runtime.InteropServices

<ComVisible(True), ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject

	Public Function FolderExists(ByVal FolderSpec As String) As Boolean
		Return Not String.IsNullOrEmpty(FolderSpec) AndAlso System.IO.Directory.Exists(FolderSpec)
	End Function

End Class
