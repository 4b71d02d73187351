' Positions an AutoCAD MText object so that its placement follows the alignment of its source,
' which is either a cell (单元格) or a shape's text frame (单个图形.TextFrame). Each method reads the
' shared mtextObj field and measures its bounding box. It then takes an edge offset from
' My.Settings and maps the source's vertical and horizontal alignment values onto one of nine
' attachment points and target positions. After that, it moves the text from its box's top-left
' corner to the target. The cell method then widens the text step by step until its box clears a
' bound or a step count runs out. mtextObj and the matching source field must be set before any of
' these methods is called.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Public Class CAD


#Region "CAD元素对齐"
    ''' <summary>
    ''' CAD修正MTEXT对齐方式以便与EXCEL一致
    ''' </summary>
    ''' <param name="左侧坐标"></param>
    ''' <param name="顶部坐标"></param>
    ''' <param name="宽度"></param>
    ''' <param name="高度"></param>
    ''' <remarks></remarks>
    Public Sub 单元格文字方向及对齐(ByVal 左侧坐标 As Double, ByVal 顶部坐标 As Double, ByVal 宽度 As Double, ByVal 高度 As Double, ByVal 文字数量 As Integer)
        ' i counts the widening steps of the loop at the end of the method; it starts at zero by
        ' default.
        Dim i As Integer
        With mtextObj
            Dim MinPoint(1) As Double
            Dim MaxPoint(1) As Double
            Dim PointY As Double
            Dim PointX As Double
            Dim 偏差量 As Double
            Dim 偏差量Left As Double
            Dim 偏差量Top As Double
            Dim 偏差量Bottom As Double
            Dim MovePoint1(2) As Double
            Dim MovePoint2(2) As Double
            Dim 移动标识 As Boolean
            Dim 边界最高点 As Double
            ' The box is measured once here, before the attachment point changes or the text
            ' moves; every target below is derived from these two corners, and only their X and Y
            ' are used.
            .GetBoundingBox(MinPoint, MaxPoint)
            移动标识 = False
            If My.Settings.CAD_单元格边界按照字号修正 = True Then
                偏差量 = .Height / 4
                偏差量Left = 偏差量
                偏差量Top = 偏差量
                偏差量Bottom = 偏差量
            Else
                偏差量 = Convert.ToDouble(My.Settings.CAD_单元格边界修正)
                偏差量Left = 偏差量
                偏差量Top = 偏差量
                偏差量Bottom = 偏差量
            End If
            ' MovePoint1 is the box's top-left corner. Move shifts the text by MovePoint2 minus
            ' MovePoint1, so each branch below only decides that displacement.
            MovePoint1(0) = MinPoint(0)
            MovePoint1(1) = MaxPoint(1)
            MovePoint1(2) = 0
            ' Left-to-right drawing direction is set whatever the source alignment is.
            .DrawingDirection = AcDrawingDirection.acLeftToRight
            ' The vertical groups {-4160, 1}, {-4108, -4130, -4117} and {-4107} and the horizontal
            ' groups {-4131, 1}, {-4108, -4130, -4117} and {-4152} do not overlap, so at most one
            ' of the nine independent If blocks matches. Top-left shifts the text right and down
            ' by the offset; with an offset of 0.5 the displacement is (+0.5, -0.5).
            If (单元格.VerticalAlignment = -4160 Or 单元格.VerticalAlignment = 1) And (单元格.HorizontalAlignment = -4131 Or 单元格.HorizontalAlignment = 1) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointTopLeft
                移动标识 = True
                MovePoint2(0) = MinPoint(0) + 偏差量Left
                MovePoint2(1) = MaxPoint(1) - 偏差量Top
                MovePoint2(2) = 0
                边界最高点 = 顶部坐标 + 高度 - 偏差量Top
            End If

            ' Centre columns keep X unchanged and only lower Y by the top offset.
            If (单元格.VerticalAlignment = -4160 Or 单元格.VerticalAlignment = 1) And (单元格.HorizontalAlignment = -4108 Or 单元格.HorizontalAlignment = -4130 Or 单元格.HorizontalAlignment = -4117) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointTopCenter
                移动标识 = True
                MovePoint2(0) = MinPoint(0)
                MovePoint2(1) = MaxPoint(1) - 偏差量Top
                MovePoint2(2) = 0
                边界最高点 = 顶部坐标 + 高度 - 偏差量Top
            End If
            ' Right columns shift X left by the offset, mirroring the left case.
            If (单元格.VerticalAlignment = -4160 Or 单元格.VerticalAlignment = 1) And (单元格.HorizontalAlignment = -4152) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointTopRight
                移动标识 = True
                MovePoint2(0) = MinPoint(0) - 偏差量Left
                MovePoint2(1) = MaxPoint(1) - 偏差量Top
                MovePoint2(2) = 0
                边界最高点 = 顶部坐标 + 高度 - 偏差量Top
            End If
            ' Middle rows ignore the offset vertically. The target top is the mid line 顶部坐标 + 高度 /
            ' 2 plus half the box height, which centres the box on that line. For example, 顶部坐标 0,
            ' 高度 20 and a box height of 4 give a target top of 12, so the box spans 8 to 12.
            If (单元格.VerticalAlignment = -4108 Or 单元格.VerticalAlignment = -4130 Or 单元格.VerticalAlignment = -4117) And (单元格.HorizontalAlignment = -4131 Or 单元格.HorizontalAlignment = 1) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointMiddleLeft
                移动标识 = True
                MovePoint2(0) = MinPoint(0) + 偏差量Left
                MovePoint2(1) = 顶部坐标 + 高度 / 2 + (MaxPoint(1) - MinPoint(1)) / 2
                MovePoint2(2) = 0
                边界最高点 = 顶部坐标 + 高度 - 偏差量Top
            End If

            If (单元格.VerticalAlignment = -4108 Or 单元格.VerticalAlignment = -4130 Or 单元格.VerticalAlignment = -4117) And (单元格.HorizontalAlignment = -4108 Or 单元格.HorizontalAlignment = -4130 Or 单元格.HorizontalAlignment = -4117) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointMiddleCenter
                移动标识 = True
                MovePoint2(0) = MinPoint(0)
                MovePoint2(1) = 顶部坐标 + 高度 / 2 + (MaxPoint(1) - MinPoint(1)) / 2
                MovePoint2(2) = 0
                边界最高点 = 顶部坐标 + 高度 - 偏差量Top
            End If

            If (单元格.VerticalAlignment = -4108 Or 单元格.VerticalAlignment = -4130 Or 单元格.VerticalAlignment = -4117) And (单元格.HorizontalAlignment = -4152) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointMiddleRight
                移动标识 = True
                MovePoint2(0) = MinPoint(0) - 偏差量Left
                MovePoint2(1) = 顶部坐标 + 高度 / 2 + (MaxPoint(1) - MinPoint(1)) / 2
                MovePoint2(2) = 0
                边界最高点 = 顶部坐标 + 高度 - 偏差量Top

            End If

            ' Bottom rows put the box's bottom edge at 顶部坐标 + 高度 + offset, because the Y
            ' displacement works out to 顶部坐标 + 高度 - MinY + offset. For example, MinY 10, 顶部坐标 0,
            ' 高度 20 and offset 0.5 move the text up by 10.5, so the bottom lands at 20.5. The
            ' bound 边界最高点 here uses the bottom offset.
            If (单元格.VerticalAlignment = -4107) And (单元格.HorizontalAlignment = -4131 Or 单元格.HorizontalAlignment = 1) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointBottomLeft
                移动标识 = True
                MovePoint2(0) = MinPoint(0) + 偏差量Left
                MovePoint2(1) = MaxPoint(1) - (MinPoint(1) - 顶部坐标 - 高度) + 偏差量Bottom
                MovePoint2(2) = 0
                边界最高点 = 顶部坐标 + 高度 - 偏差量Bottom
            End If
            If (单元格.VerticalAlignment = -4107) And (单元格.HorizontalAlignment = -4108 Or 单元格.HorizontalAlignment = -4130 Or 单元格.HorizontalAlignment = -4117) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointBottomCenter
                移动标识 = True
                MovePoint2(0) = MinPoint(0)
                MovePoint2(1) = MaxPoint(1) - (MinPoint(1) - 顶部坐标 - 高度) + 偏差量Bottom
                MovePoint2(2) = 0
                边界最高点 = 顶部坐标 + 高度 - 偏差量Bottom
            End If
            If (单元格.VerticalAlignment = -4107) And (单元格.HorizontalAlignment = -4152) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointBottomRight
                移动标识 = True
                MovePoint2(0) = MinPoint(0) - 偏差量Left
                MovePoint2(1) = MaxPoint(1) - (MinPoint(1) - 顶部坐标 - 高度) + 偏差量Bottom
                MovePoint2(2) = 0
                边界最高点 = 顶部坐标 + 高度 - 偏差量Bottom
            End If
            ' Alignment values outside every tested group fall back to middle centre. In that path
            ' 边界最高点 is set as for middle centre, so the loop below compares against the cell bound.
            If 移动标识 = True Then
                ' Move is a relative translation, so it must pair the target with the same
                ' MovePoint1 captured before the attachment point changed.
                .Move(MovePoint1, MovePoint2)
            Else
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointMiddleCenter
                移动标识 = True
                MovePoint2(0) = MinPoint(0)
                MovePoint2(1) = 顶部坐标 + 高度 / 2 + (MaxPoint(1) - MinPoint(1)) / 2
                MovePoint2(2) = 0
                边界最高点 = 顶部坐标 + 高度 - 偏差量Top
                .Move(MovePoint1, MovePoint2)
            End If
            ' Re-measuring after the move gives the loop its starting bottom edge.
            .GetBoundingBox(MinPoint, MaxPoint)

            ' Each step widens the text by one text height, which can reduce line wrapping and
            ' raise the box's bottom edge. The loop stops once MinY reaches 边界最高点 or after 文字数量
            ' steps. A 文字数量 of zero or less skips the loop, and with 文字数量 5 and height 2.5 the
            ' width grows by at most 12.5.
            Do While ((MinPoint(1) < 边界最高点) And i < 文字数量)
                .Width = .Width + .Height
                ' The box is re-read after every widening because the loop condition depends on
                ' the new MinY.
                .GetBoundingBox(MinPoint, MaxPoint)
                i = i + 1
            Loop
        End With
    End Sub
#End Region
#Region "CAD文本元素对齐"
    ''' <summary>
    ''' CAD修正MTEXT方向及对齐方式
    ''' </summary>
    ''' <param name="左侧坐标"></param>
    ''' <param name="顶部坐标"></param>
    ''' <param name="宽度"></param>
    ''' <param name="高度"></param>
    ''' <remarks></remarks>
    Public Sub 文本框文字方向及对齐(ByVal 左侧坐标 As Double, ByVal 顶部坐标 As Double, ByVal 宽度 As Double, ByVal 高度 As Double)
        ' Places the text the same way as the cell method, but the alignment comes from
        ' 单个图形.TextFrame and the offset from the text-box settings. There is no move flag, no
        ' fallback branch, no bound and no widening loop, and Move is called unconditionally at
        ' the end.
        With mtextObj
            Dim MinPoint(1) As Double
            Dim MaxPoint(1) As Double
            Dim PointY As Double
            Dim PointX As Double
            Dim 偏差量 As Double
            Dim 偏差量Left As Double
            Dim 偏差量Top As Double
            Dim 偏差量Bottom As Double
            Dim MovePoint1(2) As Double
            Dim MovePoint2(2) As Double
            .GetBoundingBox(MinPoint, MaxPoint)
            ' The offset rule is the same as for cells, but it reads the text-box pair of
            ' settings.
            If My.Settings.CAD_文本框边界按照字号修正 = True Then
                偏差量 = .Height / 4
                偏差量Left = 偏差量
                偏差量Top = 偏差量
                偏差量Bottom = 偏差量
            Else
                偏差量 = Convert.ToDouble(My.Settings.CAD_文本框边界修正)
                偏差量Left = 偏差量
                偏差量Top = 偏差量
                偏差量Bottom = 偏差量
            End If
            ' As in the cell method, the top-left corner of the original box is the reference
            ' point for the relative move.
            MovePoint1(0) = MinPoint(0)
            MovePoint1(1) = MaxPoint(1)
            MovePoint1(2) = 0
            .DrawingDirection = AcDrawingDirection.acLeftToRight
            ' These are the same non-overlapping alignment groups and the same nine target
            ' formulas as in the cell method, applied to the text frame's values.
            If (单个图形.TextFrame.VerticalAlignment = -4160 Or 单个图形.TextFrame.VerticalAlignment = 1) And (单个图形.TextFrame.HorizontalAlignment = -4131 Or 单个图形.TextFrame.HorizontalAlignment = 1) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointTopLeft
                MovePoint2(0) = MinPoint(0) + 偏差量Left
                MovePoint2(1) = MaxPoint(1) - 偏差量Top
                MovePoint2(2) = 0
            End If

            If (单个图形.TextFrame.VerticalAlignment = -4160 Or 单个图形.TextFrame.VerticalAlignment = 1) And (单个图形.TextFrame.HorizontalAlignment = -4108 Or 单个图形.TextFrame.HorizontalAlignment = -4130 Or 单个图形.TextFrame.HorizontalAlignment = -4117) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointTopCenter
                MovePoint2(0) = MinPoint(0)
                MovePoint2(1) = MaxPoint(1) - 偏差量Top
                MovePoint2(2) = 0
            End If
            If (单个图形.TextFrame.VerticalAlignment = -4160 Or 单个图形.TextFrame.VerticalAlignment = 1) And 单个图形.TextFrame.HorizontalAlignment = -4152 Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointTopRight
                MovePoint2(0) = MinPoint(0) - 偏差量Left
                MovePoint2(1) = MaxPoint(1) - 偏差量Top
                MovePoint2(2) = 0
            End If
            If (单个图形.TextFrame.VerticalAlignment = -4108 Or 单个图形.TextFrame.VerticalAlignment = -4130 Or 单个图形.TextFrame.VerticalAlignment = -4117) And (单个图形.TextFrame.HorizontalAlignment = -4131 Or 单个图形.TextFrame.HorizontalAlignment = 1) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointMiddleLeft
                MovePoint2(0) = MinPoint(0) + 偏差量Left
                ' Vertical centring uses the frame's 顶部坐标 and 高度 to put the box's middle on 顶部坐标 +
                ' 高度 / 2.
                MovePoint2(1) = 顶部坐标 + 高度 / 2 + (MaxPoint(1) - MinPoint(1)) / 2
                MovePoint2(2) = 0
            End If

            If (单个图形.TextFrame.VerticalAlignment = -4108 Or 单个图形.TextFrame.VerticalAlignment = -4130 Or 单个图形.TextFrame.VerticalAlignment = -4117) And (单个图形.TextFrame.HorizontalAlignment = -4108 Or 单个图形.TextFrame.HorizontalAlignment = -4130 Or 单个图形.TextFrame.HorizontalAlignment = -4117) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointMiddleCenter
                MovePoint2(0) = MinPoint(0)
                MovePoint2(1) = 顶部坐标 + 高度 / 2 + (MaxPoint(1) - MinPoint(1)) / 2
                MovePoint2(2) = 0
            End If

            If (单个图形.TextFrame.VerticalAlignment = -4108 Or 单个图形.TextFrame.VerticalAlignment = -4130 Or 单个图形.TextFrame.VerticalAlignment = -4117) And 单个图形.TextFrame.HorizontalAlignment = -4152 Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointMiddleRight
                MovePoint2(0) = MinPoint(0) - 偏差量Left
                MovePoint2(1) = 顶部坐标 + 高度 / 2 + (MaxPoint(1) - MinPoint(1)) / 2
                MovePoint2(2) = 0
            End If

            ' Bottom rows place the box bottom at 顶部坐标 + 高度 + offset, as traced in the cell
            ' method.
            If 单个图形.TextFrame.VerticalAlignment = -4107 And (单个图形.TextFrame.HorizontalAlignment = -4131 Or 单个图形.TextFrame.HorizontalAlignment = 1) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointBottomLeft
                MovePoint2(0) = MinPoint(0) + 偏差量Left
                MovePoint2(1) = MaxPoint(1) - (MinPoint(1) - 顶部坐标 - 高度) + 偏差量Bottom
                MovePoint2(2) = 0
            End If
            If 单个图形.TextFrame.VerticalAlignment = -4107 And (单个图形.TextFrame.HorizontalAlignment = -4108 Or 单个图形.TextFrame.HorizontalAlignment = -4130 Or 单个图形.TextFrame.HorizontalAlignment = -4117) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointBottomCenter
                MovePoint2(0) = MinPoint(0)
                MovePoint2(1) = MaxPoint(1) - (MinPoint(1) - 顶部坐标 - 高度) + 偏差量Bottom
                MovePoint2(2) = 0
            End If
            If 单个图形.TextFrame.VerticalAlignment = -4107 And 单个图形.TextFrame.HorizontalAlignment = -4152 Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointBottomRight
                MovePoint2(0) = MinPoint(0) - 偏差量Left
                MovePoint2(1) = MaxPoint(1) - (MinPoint(1) - 顶部坐标 - 高度) + 偏差量Bottom
                MovePoint2(2) = 0
            End If
            ' A single relative move from the original top-left corner to the chosen target
            ' applies the alignment.
            .Move(MovePoint1, MovePoint2)
        End With
    End Sub
    ''' <summary>
    ''' Changes only the drawing direction and the attachment point of mtextObj, using the same
    ''' text-frame groups and settings as 文本框文字方向及对齐. The target points computed below stay local to
    ''' this method and are not applied in it.
    ''' </summary>
    Public Sub BAK文本框文字方向及对齐(ByVal 左侧坐标 As Double, ByVal 顶部坐标 As Double, ByVal 宽度 As Double, ByVal 高度 As Double)
        With mtextObj
            Dim MinPoint(1) As Double
            Dim MaxPoint(1) As Double
            Dim PointY As Double
            Dim PointX As Double
            Dim 偏差量 As Double
            Dim 偏差量Left As Double
            Dim 偏差量Top As Double
            Dim 偏差量Bottom As Double
            Dim MovePoint1(2) As Double
            Dim MovePoint2(2) As Double
            .GetBoundingBox((MinPoint), (MaxPoint))
            ' The offset comes from the text-box settings, as in the method above: either a
            ' quarter of the text height or the converted fixed value.
            If My.Settings.CAD_文本框边界按照字号修正 = True Then
                偏差量 = .Height / 4
                偏差量Left = 偏差量
                偏差量Top = 偏差量
                偏差量Bottom = 偏差量
            Else
                偏差量 = Convert.ToDouble(My.Settings.CAD_文本框边界修正)
                偏差量Left = 偏差量
                偏差量Top = 偏差量
                偏差量Bottom = 偏差量
            End If
            MovePoint1(0) = MinPoint(0)
            MovePoint1(1) = MaxPoint(1)
            MovePoint1(2) = 0
            .DrawingDirection = AcDrawingDirection.acLeftToRight
            ' The attachment point is chosen from the text frame's alignment values with the same
            ' non-overlapping groups, so at most one block assigns it.
            If (单个图形.TextFrame.VerticalAlignment = -4160 Or 单个图形.TextFrame.VerticalAlignment = 1) And (单个图形.TextFrame.HorizontalAlignment = -4131 Or 单个图形.TextFrame.HorizontalAlignment = 1) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointTopLeft
                MovePoint2(0) = MinPoint(0) + 偏差量Left
                MovePoint2(1) = MaxPoint(1) - 偏差量Top
                MovePoint2(2) = 0
            End If

            If (单个图形.TextFrame.VerticalAlignment = -4160 Or 单个图形.TextFrame.VerticalAlignment = 1) And (单个图形.TextFrame.HorizontalAlignment = -4108 Or 单个图形.TextFrame.HorizontalAlignment = -4130 Or 单个图形.TextFrame.HorizontalAlignment = -4117) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointTopCenter
                MovePoint2(0) = MinPoint(0)
                MovePoint2(1) = MaxPoint(1) - 偏差量Top
                MovePoint2(2) = 0
            End If
            If (单个图形.TextFrame.VerticalAlignment = -4160 Or 单个图形.TextFrame.VerticalAlignment = 1) And 单个图形.TextFrame.HorizontalAlignment = -4152 Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointTopRight
                MovePoint2(0) = MinPoint(0) - 偏差量Left
                MovePoint2(1) = MaxPoint(1) - 偏差量Top
                MovePoint2(2) = 0
            End If
            If (单个图形.TextFrame.VerticalAlignment = -4108 Or 单个图形.TextFrame.VerticalAlignment = -4130 Or 单个图形.TextFrame.VerticalAlignment = -4117) And (单个图形.TextFrame.HorizontalAlignment = -4131 Or 单个图形.TextFrame.HorizontalAlignment = 1) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointMiddleLeft
                MovePoint2(0) = MinPoint(0) + 偏差量Left
                ' The middle-row target top is the mid line plus half the box height, which
                ' centres the box vertically.
                MovePoint2(1) = 顶部坐标 + 高度 / 2 + (MaxPoint(1) - MinPoint(1)) / 2
                MovePoint2(2) = 0
            End If

            If (单个图形.TextFrame.VerticalAlignment = -4108 Or 单个图形.TextFrame.VerticalAlignment = -4130 Or 单个图形.TextFrame.VerticalAlignment = -4117) And (单个图形.TextFrame.HorizontalAlignment = -4108 Or 单个图形.TextFrame.HorizontalAlignment = -4130 Or 单个图形.TextFrame.HorizontalAlignment = -4117) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointMiddleCenter
                MovePoint2(0) = MinPoint(0)
                MovePoint2(1) = 顶部坐标 + 高度 / 2 + (MaxPoint(1) - MinPoint(1)) / 2
                MovePoint2(2) = 0
            End If

            If (单个图形.TextFrame.VerticalAlignment = -4108 Or 单个图形.TextFrame.VerticalAlignment = -4130 Or 单个图形.TextFrame.VerticalAlignment = -4117) And 单个图形.TextFrame.HorizontalAlignment = -4152 Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointMiddleRight
                MovePoint2(0) = MinPoint(0) - 偏差量Left
                MovePoint2(1) = 顶部坐标 + 高度 / 2 + (MaxPoint(1) - MinPoint(1)) / 2
                MovePoint2(2) = 0
            End If

            ' The bottom-row target uses the same formula as the other methods, placing the box
            ' bottom at 顶部坐标 + 高度 + offset.
            If 单个图形.TextFrame.VerticalAlignment = -4107 And (单个图形.TextFrame.HorizontalAlignment = -4131 Or 单个图形.TextFrame.HorizontalAlignment = 1) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointBottomLeft
                MovePoint2(0) = MinPoint(0) + 偏差量Left
                MovePoint2(1) = MaxPoint(1) - (MinPoint(1) - 顶部坐标 - 高度) + 偏差量Bottom
                MovePoint2(2) = 0
            End If
            If 单个图形.TextFrame.VerticalAlignment = -4107 And (单个图形.TextFrame.HorizontalAlignment = -4108 Or 单个图形.TextFrame.HorizontalAlignment = -4130 Or 单个图形.TextFrame.HorizontalAlignment = -4117) Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointBottomCenter
                MovePoint2(0) = MinPoint(0)
                MovePoint2(1) = MaxPoint(1) - (MinPoint(1) - 顶部坐标 - 高度) + 偏差量Bottom
                MovePoint2(2) = 0
            End If
            ' This is the last of the nine groups; values outside every group leave the attachment
            ' point as it was.
            If 单个图形.TextFrame.VerticalAlignment = -4107 And 单个图形.TextFrame.HorizontalAlignment = -4152 Then
                .AttachmentPoint = AcAttachmentPoint.acAttachmentPointBottomRight
                MovePoint2(0) = MinPoint(0) - 偏差量Left
                MovePoint2(1) = MaxPoint(1) - (MinPoint(1) - 顶部坐标 - 高度) + 偏差量Bottom
                MovePoint2(2) = 0
            End If
        End With
    End Sub
#End Region

End Class
