' Excel的命名空间
Imports Excel = Microsoft.Office.Interop.Excel

Imports System.Drawing.Drawing2D

Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Interop

Partial Public Class Form_CAD
    Inherits System.Windows.Forms.Form

    ' ============================================================================================================
    ' 更改CAD背景颜色==============================起始
    ' ============================================================================================================

    Private Sub 应用CAD背景颜色Button_Click(sender As Object, e As EventArgs) Handles 应用CAD背景颜色Button.Click
        Dim newAcadApp As Autodesk.AutoCAD.Interop.AcadApplication
        Dim newAcadDoc As Autodesk.AutoCAD.Interop.AcadDocument

        Try
            ' GetObject with no path attaches to an AutoCAD instance that is already running
            ' rather than starting one; if none is running it throws, and the empty Catch ends the
            ' click with no change.
            newAcadApp = GetObject(, "AutoCAD.Application")
            newAcadDoc = newAcadApp.ActiveDocument

            With newAcadDoc.Application.Preferences.Display
                ' RGB packs the picker's channels as R + G*256 + B*65536, so pure red (255,0,0)
                ' gives 255; the alpha channel is dropped.
                .ModelCrosshairColor = RGB(ColorPicker_CAD鼠标颜色.Color.R, ColorPicker_CAD鼠标颜色.Color.G, ColorPicker_CAD鼠标颜色.Color.B)
                ' The model-space background uses the second picker, packed the same way.
                .GraphicsWinModelBackgrndColor = RGB(ColorPicker_CAD背景颜色.Color.R, ColorPicker_CAD背景颜色.Color.G, ColorPicker_CAD背景颜色.Color.B)
            End With
        Catch ex As Exception
        Finally
            ' Finally clears both references whether or not the calls succeeded.
            newAcadApp = Nothing
            newAcadDoc = Nothing
        End Try
    End Sub
    ' ============================================================================================================
    ' 更改CAD背景颜色==============================结束
    ' ============================================================================================================

End Class
