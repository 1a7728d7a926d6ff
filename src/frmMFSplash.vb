Imports VB6 = Microsoft.VisualBasic.Compatibility.VB6

Friend Class frmMFSplash
	Inherits System.Windows.Forms.Form

    Private Sub frmMFSplash_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' MF_INT_VERS must have at least three characters or Substring throws; "4.0.1" gives
        ' "4.0".
        Dim vers As String
        '--- Detect Multiflash version here
        '   get the major number from the application version eg. 2 for 2.0
        vers = MF_INT_VERS.Substring(0, 3)
        '   Append to "Version 1.0" generic text
        lblVers.Text = "Version " & vers

        ' Centres across the primary screen, e.g. (1920 - 500) \ 2 = 710 pixels.
        Me.Left = CInt(VB6.TwipsToPixelsX((VB6.PixelsToTwipsX(CDbl(Screen.PrimaryScreen.Bounds.Width)) - VB6.PixelsToTwipsX(CDbl(Me.Width))) \ 2))

        '----- VERTICAL -----
        'Because of the SnapFitCaption, the calculation here is a bit special.
        '  Me.Top = [total screen height]*0.6 - [(twips)Me.Height]/2 

        Me.Top = CInt(VB6.TwipsToPixelsY(VB6.PixelsToTwipsY(CDbl(Screen.PrimaryScreen.Bounds.Height)) * 0.6 - VB6.PixelsToTwipsY(CDbl(Me.Height)) \ 2))
    End Sub
End Class
