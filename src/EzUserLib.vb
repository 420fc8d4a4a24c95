' Partial Windows Forms dialog that creates its controls in the constructor through
' InitializeComponent and releases its designer component container when disposed.
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.Geometry
Imports System.Math
Partial Public Class EzUserLib
  Inherits Form

  ''' <summary>
  ''' The bound is an upper index, so the array holds igEzUserLibMaxCatNum + 1 strings, indexed 0 to
  ''' igEzUserLibMaxCatNum.
  ''' </summary>
  Dim sCatStr(igEzUserLibMaxCatNum) As String
  Dim LPictureColor As System.Drawing.Color = System.Drawing.Color.LightGray
  Dim LPictureColor_Black As System.Drawing.Color = System.Drawing.Color.Gray
  Dim LButtonColor_Normal As System.Drawing.Color = System.Drawing.Color.LightGray
  Dim LButtonColor_Active As System.Drawing.Color = System.Drawing.Color.Yellow
  Private components As ComponentModel.IContainer

  Public Sub New()
    InitializeComponent()
  End Sub

  <DebuggerNonUserCode()>
  Protected Overrides Sub Dispose(disposing As Boolean)
    ' Components are released only when disposing is True, not during finalization.
    If disposing AndAlso components IsNot Nothing Then
      components.Dispose()
    End If
    MyBase.Dispose(disposing)
  End Sub
End Class
