' Writes the blank placeholder .resources files that src/MFWin.vbproj embeds (src/Resources).
' The art is not in the repository: every image is a blank 16x16 bitmap, every icon a blank 16x16 icon.
' Run under Mono, so that Mono can read what its own serializer wrote:
'   dotnet build tools/MakeResources --artifacts-path /tmp/mkres
'   mono /tmp/mkres/bin/MakeResources/debug/MakeResources.exe src/Resources
Imports System.Drawing
Imports System.IO
Imports System.Reflection
Imports System.Resources
Imports System.Windows.Forms

Module MakeResources

    Sub Main(args As String())
        Dim dir As String = If(args.Length > 0, args(0), ".")
        Write(dir, "Resources", "TELBENIX", "TELBENIX_Blue", "Left_Edge", "MF_logo", "MF_logo_Aboutus", "MultiFlash")
        Write(dir, "frmMFWin", "imlToolbar.ImageStream", "ID_OPEN.Image", "ID_SAVE.Image", "ID_PRINT.Image", "ID_CUT.Image",
              "ID_COPY.Image", "ID_PASTE.Image", "TDew_Retro.Image", "LDC.Image", "ASPHPC.Image", "PhEnvSolids.Image",
              "ID_Delump.Image", "cmdCompRollup.Image", "$this.Icon")
        Write(dir, "frmBIPSets", "$this.Icon")
        Write(dir, "frmMessage", "imgQuestion.Image")
        Write(dir, "frmPFInput", "$this.Icon")
        Write(dir, "frmPVTLabFluidAnalysis", "_cmdDefCutsRollup_0.Image", "_cmdDefCutsRollup_1.Image")
        Write(dir, "frmPVTLabFluidAnalysisNPar", "_cmdDefCutsRollup_0.Image", "_cmdDefCutsRollup_1.Image")
        Write(dir, "frmPageSetup", "imgPage.Image", "_imgOrientation_0.Image", "_imgOrientation_1.Image")
        Write(dir, "frmTolCalc", "$this.Icon")
    End Sub

    ' One .resources file named after its manifest resource, MFWin.<baseName>.resources.
    Sub Write(dir As String, baseName As String, ParamArray keys() As String)
        Using w As New ResourceWriter(Path.Combine(dir, "MFWin." & baseName & ".resources"))
            For Each key As String In keys
                If key.EndsWith(".Icon") Then
                    w.AddResource(key, BlankIcon())
                ElseIf key.EndsWith(".ImageStream") Then
                    ' The toolbar uses image indexes 0 to 26; an empty list can't be serialized.
                    Dim list As New ImageList()
                    list.ColorDepth = ColorDepth.Depth32Bit
                    Dim images(26) As Image
                    For i As Integer = 0 To 26
                        images(i) = New Bitmap(16, 16)
                    Next
                    list.Images.AddRange(images)
                    ' Mono fills the image size and images of a streamer only when it reads one, and can't
                    ' serialize one taken from a live list without them: give it the list's.
                    Dim stream As ImageListStreamer = list.ImageStream
                    SetField(stream, "image_size", list.ImageSize)
                    SetField(stream, "images", images)
                    w.AddResource(key, stream)
                Else
                    w.AddResource(key, New Bitmap(16, 16))
                End If
            Next
        End Using
    End Sub

    Sub SetField(target As Object, name As String, value As Object)
        target.GetType().GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(target, value)
    End Sub

    ' A 16x16 32-bit .ico, all pixels transparent.
    Function BlankIcon() As Icon
        Dim ms As New MemoryStream()
        Dim b As New BinaryWriter(ms)
        b.Write(CShort(0)) : b.Write(CShort(1)) : b.Write(CShort(1))                  ' icon directory, one image
        b.Write(CByte(16)) : b.Write(CByte(16)) : b.Write(CByte(0)) : b.Write(CByte(0))
        b.Write(CShort(1)) : b.Write(CShort(32)) : b.Write(40 + 1024 + 64) : b.Write(22)
        b.Write(40) : b.Write(16) : b.Write(32) : b.Write(CShort(1)) : b.Write(CShort(32)) ' bitmap header
        b.Write(0) : b.Write(1024 + 64) : b.Write(0) : b.Write(0) : b.Write(0) : b.Write(0)
        b.Write(New Byte(1023) {})                                                     ' colour: transparent
        For i As Integer = 1 To 64 : b.Write(CByte(255)) : Next                        ' mask: transparent
        ms.Position = 0
        Return New Icon(ms)
    End Function

End Module
