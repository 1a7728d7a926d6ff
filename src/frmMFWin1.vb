Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Win.Spread.CellType
Partial Class frmMFWin
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
#End Region 
End Class
