Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Friend Class frmPreferencesSetup
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()>
  Protected Overrides Sub Dispose(ByVal disposing As Boolean)
    ' The Finally block makes sure the base Form is always disposed, even if disposing the
    ' component container throws. Without MyBase.Dispose, the window handle and child controls
    ' would stay alive.
    Try
      ' When disposing is False, the call comes from the finalizer, and other managed objects may
      ' already be finalized. The container is therefore only touched on an explicit Dispose. It
      ' holds designer components that are not child controls, so the base Form does not reach
      ' them through its Controls collection.
      If disposing AndAlso components IsNot Nothing Then
        components.Dispose()
      End If
    Finally
      MyBase.Dispose(disposing)
    End Try
  End Sub

  'Required by the Windows Form Designer
  Private components As IContainer

  'for clicked unit index when in and out of units were swapped in
  'for clicked unit index when in and out of units were swapped out

  'for clicked unit index when in and out of units were swapped
  'used only when cancel was clicked
  'for clicked unit index when in and out of units were swapped
  'used only when cancel was clicked

  'for to remember display option choices in case of cancel

  'Tab page items to be created
  Private Const mSHEETCONFIGURATION_CAPTION As String = "Sheet Configuration - For Current Session"

  'Tab Item Enumerated Values - 9/25/14
  Private Const mUNITS_TAB As Integer = 0
  ''' <summary>
  ''' The tab constants run from 0 to 3 with no gaps, matching the zero-based SelectedIndex of a
  ''' TabControl. Each one names the right page only while the pages stay in the order units,
  ''' properties, folders, sheet.
  ''' </summary>
  Private Const mPROPS_TAB As Integer = 1
  Private Const mFOLDERS_TAB As Integer = 2
  Private Const mSHEET_TAB As Integer = 3
End Class
