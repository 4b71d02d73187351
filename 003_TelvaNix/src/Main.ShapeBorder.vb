' Maps the border settings chosen in the form to Word interop line-width and line-style values,
' then has them applied to shapes. The width and style combo handlers translate their display text
' into the cached _cellBorderWidth and _cellBorderStyle fields, and the style handler also
' rebuilds the list of widths offered. ApplyBorder and ClearBorder re-read the combo text
' themselves before calling ApplyShapeBorder, so the cached fields are always fresh at apply time
' whatever order the handlers ran in. The colour button's BackColor holds the chosen border
' colour.
Imports App.Workspace

Namespace TelvaNix
Partial Public Class Main
    Inherits System.Windows.Forms.Form
    Implements Background.IClient

#Region "组件声明"
    ''' <summary>
    ''' Its Text selects _cellBorderStyle, and changing it decides which widths the width combo
    ''' lists.
    ''' </summary>
    Friend WithEvents 图形边框线型ComboBox As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The button's BackColor is where the chosen border colour lives; PickBorderColor both reads
    ''' and writes it.
    ''' </summary>
    Friend WithEvents 图形边框颜色Button As System.Windows.Forms.Button
#End Region

#Region "公共变量"

#End Region

#Region "图形边框线型"

    ''' <summary>
    ''' Any text outside the nine listed labels, including empty text, falls through to 0.5 pt; for
    ''' example "2.25 磅" gives wdLineWidth225pt.
    ''' </summary>
    Private Sub OnBorderWidthChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Errors are suppressed, so a failed lookup leaves the earlier width in place rather than
        ' raising.
        On Error Resume Next
        Dim S As String = Me.图形边框粗细ComboBox.Text
        Select Case S
            Case "0.25 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth025pt
            Case "0.5 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth050pt
            Case "0.75 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth075pt
            Case "1 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth100pt
            Case "1.5 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth150pt
            Case "2.25 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth225pt
            Case "3 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth300pt
            Case "4.5 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth450pt
            Case "6 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth600pt
            Case Else
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth050pt
        End Select
    End Sub

    ''' <summary>
    ''' The label-to-enum pairs here go by the code as written, so "细粗线" gives wdLineStyleTriple and
    ''' "细粗细线" gives wdLineStyleEmboss3D, while unknown or empty text falls back to single.
    ''' </summary>
    Private Sub OnBorderStyleChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Dim S As String = Me.图形边框线型ComboBox.Text
        Select Case S
            Case "单倍线"
                Me._cellBorderStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleSingle
            Case "双线"
                Me._cellBorderStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleDouble
            Case "细粗线"
                Me._cellBorderStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleTriple
            Case "细粗细线"
                Me._cellBorderStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleEmboss3D
            Case "短线"
                Me._cellBorderStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleDashDotDot
            Case "无"
                Me._cellBorderStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
            Case Else
                Me._cellBorderStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleSingle
        End Select
        ' The width list is rebuilt from scratch on every style change, so the entries depend only
        ' on the current style text; _cellBorderWidth is not recomputed here.
        Me.图形边框粗细ComboBox.Items.Clear()
        Select Case Me.图形边框线型ComboBox.Text
            ' For these two styles only six widths are offered: 0.25, 0.5, 0.75, 1.5, 2.25 and 3
            ' pt, leaving out 1, 4.5 and 6 pt.
            Case "双线", "细粗线"
                Me.图形边框粗细ComboBox.Items.Add("0.25 磅")
                Me.图形边框粗细ComboBox.Items.Add("0.5 磅")
                Me.图形边框粗细ComboBox.Items.Add("0.75 磅")
                Me.图形边框粗细ComboBox.Items.Add("1.5 磅")
                Me.图形边框粗细ComboBox.Items.Add("2.25 磅")
                Me.图形边框粗细ComboBox.Items.Add("3 磅")
            ' Every other style, including an unrecognised one, gets the full nine widths from
            ' 0.25 to 6 pt.
            Case Else
                Me.图形边框粗细ComboBox.Items.Add("0.25 磅")
                Me.图形边框粗细ComboBox.Items.Add("0.5 磅")
                Me.图形边框粗细ComboBox.Items.Add("0.75 磅")
                Me.图形边框粗细ComboBox.Items.Add("1 磅")
                Me.图形边框粗细ComboBox.Items.Add("1.5 磅")
                Me.图形边框粗细ComboBox.Items.Add("2.25 磅")
                Me.图形边框粗细ComboBox.Items.Add("3 磅")
                Me.图形边框粗细ComboBox.Items.Add("4.5 磅")
                Me.图形边框粗细ComboBox.Items.Add("6 磅")
        End Select
    End Sub

    ''' <summary>
    ''' The dialog opens on the button's current colour; the button changes only when the user
    ''' confirms with OK, so cancelling keeps the earlier choice.
    ''' </summary>
    Private Sub PickBorderColor(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim FrmColorDialog As New System.Windows.Forms.ColorDialog
        FrmColorDialog.AnyColor = True
        FrmColorDialog.SolidColorOnly = True
        FrmColorDialog.ShowHelp = False
        FrmColorDialog.Color = Me.图形边框颜色Button.BackColor
        If FrmColorDialog.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            Me.图形边框颜色Button.BackColor = FrmColorDialog.Color
        End If
    End Sub

    ''' <summary>
    ''' Recomputes both width and style from the combo text with the same mappings as the change
    ''' handlers, so the values passed on do not depend on those handlers having fired first.
    ''' </summary>
    Private Sub ApplyBorder(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Does nothing while SharedState.ClassSettings.Chk_Run is set; this check comes before On
        ' Error, so it is not covered by error suppression.
        If SharedState.ClassSettings.Chk_Run Then Exit Sub
        On Error Resume Next
        Dim S As String = Me.图形边框粗细ComboBox.Text
        Select Case S
            Case "0.25 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth025pt
            Case "0.5 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth050pt
            Case "0.75 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth075pt
            Case "1 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth100pt
            Case "1.5 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth150pt
            Case "2.25 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth225pt
            Case "3 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth300pt
            Case "4.5 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth450pt
            Case "6 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth600pt
            Case Else
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth050pt
        End Select
        Select Case Me.图形边框线型ComboBox.Text
            Case "单倍线"
                Me._cellBorderStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleSingle
            Case "双线"
                Me._cellBorderStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleDouble
            Case "细粗线"
                Me._cellBorderStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleTriple
            Case "细粗细线"
                Me._cellBorderStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleEmboss3D
            Case "短线"
                Me._cellBorderStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleDashDotDot
            Case "无"
                Me._cellBorderStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
            Case Else
                Me._cellBorderStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleSingle
        End Select
        ' Passes True, unlike ClearBorder, which passes False after forcing the style to none.
        Me.ApplyShapeBorder(True)
    End Sub

    ''' <summary>
    ''' Uses the current width text but always sets the style to wdLineStyleNone, whatever the style
    ''' combo shows.
    ''' </summary>
    Private Sub ClearBorder(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If SharedState.ClassSettings.Chk_Run Then Exit Sub
        On Error Resume Next
        Dim S As String = Me.图形边框粗细ComboBox.Text
        Select Case S
            Case "0.25 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth025pt
            Case "0.5 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth050pt
            Case "0.75 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth075pt
            Case "1 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth100pt
            Case "1.5 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth150pt
            Case "2.25 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth225pt
            Case "3 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth300pt
            Case "4.5 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth450pt
            Case "6 磅"
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth600pt
            Case Else
                Me._cellBorderWidth = Microsoft.Office.Interop.Word.WdLineWidth.wdLineWidth050pt
        End Select
        ' Overriding the style here means the style combo's text is ignored for this action.
        Me._cellBorderStyle = Microsoft.Office.Interop.Word.WdLineStyle.wdLineStyleNone
        ' False marks this call as the clearing path when compared with ApplyBorder's True.
        Me.ApplyShapeBorder(False)
    End Sub

#End Region

End Class
End Namespace
