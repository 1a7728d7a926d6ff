' Stand-in for the update web server that Help > Check for Updates asks (checkMFUpdates, src/MFWin.MatchingUpdatesAndGrids.vb).
' Usage: UpdateServer <port>. Listens on the loopback address only; runs reach it through http_proxy set
' to http://127.0.0.1:<port>/, so the request line names the update host (GET http://host/latest.php?...).
' GET .../latest.php answers with the latest engine and GUI versions from latest.txt beside this program,
' re-read on every request: three characters that the caller skips, then the two versions on their own
' lines ("OK", LF, "4.3.3", LF, "1.0.0", LF).
' A TcpListener serves the few lines of HTTP: Mono's HttpListener binds to the host that its prefix names
' and rejects requests whose host differs, so it could take proxied requests only on every interface.
Option Strict On
Option Explicit On
Imports System.Net.Sockets

Module Program

	Function Main(ByVal args() As String) As Integer
		Dim lPort As Integer
		If args.Length < 1 OrElse Not Integer.TryParse(args(0), lPort) Then
			Console.Error.WriteLine("usage: UpdateServer <port>")
			Return 2
		End If
		Dim lDataFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "latest.txt")
		Dim lListener As New TcpListener(IPAddress.Loopback, lPort)
		lListener.Start()
		Console.WriteLine("listening on port " & lPort)
		Do
			Using lClient As TcpClient = lListener.AcceptTcpClient()
				Try
					Answer(lClient.GetStream(), lDataFile)
				Catch ex As IOException
					Console.WriteLine("connection dropped: " & ex.Message)
				End Try
			End Using
		Loop
	End Function

	' Reads the request line and headers, then writes one reply and closes.
	Private Sub Answer(ByVal aStream As NetworkStream, ByVal aDataFile As String)
		Dim lReader As New StreamReader(aStream, Encoding.ASCII)
		Dim lRequest As String = lReader.ReadLine()
		Do
			Dim lHeader As String = lReader.ReadLine()
			If String.IsNullOrEmpty(lHeader) Then Exit Do
		Loop
		If lRequest Is Nothing Then Exit Sub
		Dim lParts() As String = lRequest.Split(" "c)
		Dim lStatus As String = "200 OK"
		Dim lBody As String
		Dim lTarget As Uri = Nothing
		If lParts.Length = 3 AndAlso lParts(0) = "GET" AndAlso Uri.TryCreate(New Uri("http://localhost/"), lParts(1), lTarget) AndAlso lTarget.AbsolutePath = "/latest.php" Then
			Try
				lBody = LatestVersions(aDataFile)
			Catch ex As Exception
				lStatus = "500 Internal Server Error"
				lBody = ex.Message
			End Try
		Else
			lStatus = "404 Not Found"
			lBody = "not found"
		End If
		Console.WriteLine(lRequest & " -> " & lStatus)
		Dim lBytes() As Byte = Encoding.UTF8.GetBytes(lBody)
		Dim lHead() As Byte = Encoding.ASCII.GetBytes("HTTP/1.1 " & lStatus & vbCrLf & "Content-Type: text/plain" & vbCrLf & _
			"Content-Length: " & lBytes.Length & vbCrLf & "Connection: close" & vbCrLf & vbCrLf)
		aStream.Write(lHead, 0, lHead.Length)
		aStream.Write(lBytes, 0, lBytes.Length)
	End Sub

	' The first two lines of the data file that are neither empty nor comments (#).
	Private Function LatestVersions(ByVal aDataFile As String) As String
		Dim lReply As String = "OK" & vbLf
		Dim lCount As Integer = 0
		For Each lLine As String In File.ReadAllLines(aDataFile)
			lLine = lLine.Trim()
			If lLine <> "" AndAlso Not lLine.StartsWith("#") AndAlso lCount < 2 Then
				lReply = lReply & lLine & vbLf
				lCount = lCount + 1
			End If
		Next
		If lCount < 2 Then Throw New InvalidDataException(aDataFile & " must hold the engine and the GUI version")
		Return lReply
	End Function

End Module
