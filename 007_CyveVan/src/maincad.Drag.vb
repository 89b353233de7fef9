Option Strict Off
Option Explicit On

Imports CyveVan.Module1

Partial Public Class maincad
    Inherits System.Windows.Forms.Form

    ' 軸組図（sub_bord）とシグチ図（ShigutiMainBord）の境目をつかむ。移動は maincad_MouseMove
    Private Sub maincad_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        ' Nothing can be grabbed while JikuHyoji is 0 or 4, or while ritumen_bord is shown.
        If JikuHyoji = 0 Or JikuHyoji = 4 Or ritumen_bord.Visible = True Then Exit Sub
        ' The grab zone is the gap strictly between the bottom of sub_bord and the top of
        ' ShigutiMainBord, across sub_bord's width. With sub_bord Top 10 and Height 200, and
        ' ShigutiMainBord.Top 215, only Y 211 to 214 starts a drag.
        If e.Button = MouseButtons.Left And e.X > sub_bord.Left And e.X < sub_bord.Left + sub_bord.Width _
            And e.Y > sub_bord.Top + sub_bord.Height And e.Y < ShigutiMainBord.Top Then
            ' IsDragging and DiffPoint are shared by all three grab handlers.
            IsDragging = True
            DiffPoint = New Point(e.X, e.Y)
            ' The sizes of both boards at the moment of the grab are saved with the grab point.
            SubBordhight = sub_bord.Height
            SubPaneltop = ShigutiMainBord.Top
            SubPanelHight = ShigutiMainBord.Height
        End If
    End Sub

    ' 壁仕様パネルをつかむ。移動は Panel壁仕様_MouseMove
    Private Sub Panel壁仕様_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Panel壁仕様複写.MouseDown, Panel壁仕様設定.MouseDown
        If e.Button = MouseButtons.Left Then
            IsDragging = True
            ' e is relative to the panel that raised the event, so DiffPoint is in that panel's
            ' own coordinates.
            DiffPoint = New Point(e.X, e.Y)
            ' sender is typed Object, so this Cursor assignment relies on late binding under
            ' Option Strict Off.
            sender.Cursor = Cursors.SizeAll
        End If
    End Sub

    ' シグチ図をつかむ。スクロールは ShigutiSubBord_MouseMove
    Private Sub ShigutiSubBord_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ShigutiSubBord.MouseDown
        ' A drag starts only when ShigutiSubBord is wider or taller than ShigutiMainBord, that is,
        ' when there is something to scroll.
        If e.Button = MouseButtons.Left And (ShigutiSubBord.Width > ShigutiMainBord.Width Or ShigutiSubBord.Height > ShigutiMainBord.Height) Then
            IsDragging = True
            DiffPoint = New Point(e.X, e.Y)
            ShigutiSubBord.Cursor = Cursors.Hand
        End If
    End Sub

End Class
