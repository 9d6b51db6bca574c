' Paints a tab control whose tabs are stacked down the left edge. The constructor turns on user
' painting and fixed-size tabs, and CreateHandle forces left alignment. OnPaint builds each frame
' in an off-screen bitmap: a pale strip, a vertical divider, then every tab, with the selected one
' framed and given a white arrow toward its page. The bitmap is then copied to the screen in one
' call.
Imports System.Drawing.Drawing2D

Class DotNetBarTabcontrol
    Inherits TabControl

    ''' <summary>
    ''' Alignment is set after the base creates the handle, so each new window handle gets left tabs
    ''' whatever the designer chose. OnPaint's layout math assumes this alignment.
    ''' </summary>
    Protected Overrides Sub CreateHandle()
        MyBase.CreateHandle()
        Me.Alignment = TabAlignment.Left
    End Sub


    ''' <summary>
    ''' Returns a new Pen on each call; the caller owns it and must dispose it.
    ''' </summary>
    Public Function ToPen(ByVal color As Color) As Pen
        Return New Pen(color)
    End Function

    Public Function ToBrush(ByVal color As Color) As Brush
        Return New SolidBrush(color)
    End Function

    Public Sub New()
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.DoubleBuffer Or ControlStyles.ResizeRedraw, True)
        Me.DoubleBuffered = True
        ' OnPaint treats ItemSize.Height, here 136, as the horizontal width of the tab strip.
        Me.SizeMode = TabSizeMode.Fixed
        Me.ItemSize = New Size(44, 136)

    End Sub
    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim DoubleBuffer As New Bitmap(Me.Width, Me.Height)
        Dim g As Graphics = Graphics.FromImage(DoubleBuffer)
        Try
            ' With no tab pages, SelectedTab is Nothing and this assignment throws; the empty
            ' Catch lets painting go on.
            Me.SelectedTab.BackColor = Color.White
        Catch
        End Try
        g.Clear(Color.White)
        g.FillRectangle(New SolidBrush(Color.FromArgb(246, 248, 252)), New Rectangle(0, 0, Me.ItemSize.Height + 4, Me.Height))
        ' The strip fills x 0 to 139, since it is ItemSize.Height + 4 wide. The divider takes its
        ' last column, x 139, and is drawn down to y 999 whatever the control height.
        g.DrawLine(New Pen(Color.FromArgb(170, 187, 204)), New Point(Me.ItemSize.Height + 3, 0), New Point(Me.ItemSize.Height + 3, 999))
        For I As Integer = 0 To Me.TabCount - 1
            If I = Me.SelectedIndex Then
                ' For a tab rectangle at (2, 2) sized 136 by 44, this gives (0, 0) sized 139 by
                ' 43. It is pulled up and left by 2 and widened by 3, so its frame's right edge
                ' lands on the divider column.
                Dim TabSelect As New Rectangle(New Point(GetTabRect(I).Location.X - 2, GetTabRect(I).Location.Y - 2), New Size(GetTabRect(I).Width + 3, GetTabRect(I).Height - 1))
                Dim Col As New ColorBlend()
                ' Every stop has the same colour, so the result is a flat fill. The Black colours
                ' passed to the brush are replaced by these once InterpolationColors is set.
                Col.Colors = New Color() {Color.FromArgb(232, 232, 240), Color.FromArgb(232, 232, 240), Color.FromArgb(232, 232, 240)}
                Col.Positions = New [Single]() {0.0F, 0.5F, 1.0F}
                Dim BrushSelect As New LinearGradientBrush(TabSelect, Color.Black, Color.Black, 90.0F)
                BrushSelect.InterpolationColors = Col
                g.FillRectangle(BrushSelect, TabSelect)
                g.DrawRectangle(New Pen(Color.FromArgb(170, 187, 204)), TabSelect)
                ' This is never reset, so all later drawing, later tabs included, is antialiased.
                g.SmoothingMode = SmoothingMode.HighQuality
                ' The tip is at x 133 (ItemSize.Height - 3) and the base is on x 140, from 14 to
                ' 27 pixels below the tab top. The white triangle therefore crosses the divider at
                ' 139.
                Dim Arrow As Point() = {New Point(Me.ItemSize.Height - 3, GetTabRect(I).Location.Y + 20), New Point(Me.ItemSize.Height + 4, GetTabRect(I).Location.Y + 14), New Point(Me.ItemSize.Height + 4, GetTabRect(I).Location.Y + 27)}
                g.FillPolygon(Brushes.White, Arrow)
                g.DrawPolygon(New Pen(Color.FromArgb(170, 187, 204)), Arrow)
                If (Not (Me.ImageList Is Nothing)) Then
                    Try
                        ' A page with no image has ImageIndex -1, which makes the Images indexer
                        ' throw; the Catch then draws bold text instead.
                        If (Not (Me.ImageList.Images(Me.TabPages(I).ImageIndex) Is Nothing)) Then
                            g.DrawImage(Me.ImageList.Images(Me.TabPages(I).ImageIndex), New Point(TabSelect.Location.X + 8, TabSelect.Location.Y + 6))
                            ' The six leading spaces push the centred text right to clear the
                            ' icon. Unlike the selected tab's other text paths, this one uses the
                            ' regular font rather than bold.
                            g.DrawString("      " + Me.TabPages(I).Text, Me.Font, Brushes.DimGray, TabSelect, New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center})
                        Else
                            g.DrawString(Me.TabPages(I).Text, New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Bold), Brushes.DimGray, TabSelect, New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center})
                        End If
                    Catch ex As Exception
                        g.DrawString(Me.TabPages(I).Text, New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Bold), Brushes.DimGray, TabSelect, New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center})
                    End Try

                Else
                    g.DrawString(Me.TabPages(I).Text, New Font(Me.Font.FontFamily, Me.Font.Size, FontStyle.Bold), Brushes.DimGray, TabSelect, New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center})
                End If
                g.DrawLine(New Pen(Color.FromArgb(200, 200, 250)), New Point(TabSelect.Location.X - 1, TabSelect.Location.Y - 1), New Point(TabSelect.Location.X, TabSelect.Location.Y))
                g.DrawLine(New Pen(Color.FromArgb(200, 200, 250)), New Point(TabSelect.Location.X - 1, TabSelect.Bottom - 1), New Point(TabSelect.Location.X, TabSelect.Bottom))

            Else
                ' Height + 1 instead of the selected tab's - 1, so a 44-pixel tab is 45 rows high
                ' here against 43 when selected.
                Dim TabDeselect As New Rectangle(New Point(GetTabRect(I).Location.X - 2, GetTabRect(I).Location.Y - 2), New Size(GetTabRect(I).Width + 3, GetTabRect(I).Height + 1))
                g.FillRectangle(New SolidBrush(Color.FromArgb(246, 248, 252)), TabDeselect)
                g.DrawLine(New Pen(Color.FromArgb(170, 187, 204)), New Point(TabDeselect.Right, TabDeselect.Top), New Point(TabDeselect.Right, TabDeselect.Bottom))
                If (Not (Me.ImageList Is Nothing)) Then
                    Try
                        If (Not (Me.ImageList.Images(Me.TabPages(I).ImageIndex) Is Nothing)) Then
                            g.DrawImage(Me.ImageList.Images(Me.TabPages(I).ImageIndex), New Point(TabDeselect.Location.X + 8, TabDeselect.Location.Y + 6))
                            g.DrawString("      " + Me.TabPages(I).Text, Me.Font, Brushes.DimGray, TabDeselect, New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center})
                        Else
                            g.DrawString(Me.TabPages(I).Text, Me.Font, Brushes.DimGray, TabDeselect, New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center})
                        End If
                    Catch ex As Exception
                        g.DrawString(Me.TabPages(I).Text, Me.Font, Brushes.DimGray, TabDeselect, New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center})
                    End Try

                Else
                    g.DrawString(Me.TabPages(I).Text, Me.Font, Brushes.DimGray, TabDeselect, New StringFormat() With {.LineAlignment = StringAlignment.Center, .Alignment = StringAlignment.Center})
                End If
            End If
        Next
        e.Graphics.DrawImage(DirectCast(DoubleBuffer.Clone(), Image), 0, 0)
        g.Dispose()
        DoubleBuffer.Dispose()
    End Sub

End Class
