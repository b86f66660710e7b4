' Edits the item and material tags kept in itemtag and materialtag: hovering a box shows the
' stored value, and closing the window offers to write edited boxes back.
Imports System.ComponentModel

Imports Microsoft.VisualBasic

Partial Public Class 设置


    ''' <summary>
    ''' The tooltip is rebuilt on every move, so it shows the latest saved value.
    ''' </summary>
    Private Sub 物品tag_MouseMove(sender As Object, e As System.Windows.Input.MouseEventArgs) Handles 物品tag.MouseMove
        物品tag.ToolTip = "当前的合成物品tag是:" + itemtag
    End Sub

    Private Sub 材料tag_MouseMove(sender As Object, e As System.Windows.Input.MouseEventArgs) Handles 材料tag.MouseMove
        材料tag.ToolTip = "当前的合成材料tag是:" + materialtag
    End Sub

    ''' <summary>
    ''' A blank box counts as unchanged, so it never clears a stored tag.
    ''' </summary>
    Private Sub MetroWindow_Closing(sender As Object, e As CancelEventArgs)

        '检查到自定义物品tag被改变
        If ((Me.物品tag.Text <> itemtag And Me.物品tag.Text <> "") Or (Me.材料tag.Text <> materialtag And Me.材料tag.Text <> "")) Then


            ' Cancel only skips saving; the window still closes because e.Cancel is never set.
            If MsgBox("是否保存当前内容", MsgBoxStyle.OkCancel, "") = MsgBoxResult.Ok Then


                ' Each box is rechecked so that only the edited ones are copied.
                If ((Me.物品tag.Text <> itemtag And Me.物品tag.Text <> "")) Then

                    itemtag = Me.物品tag.Text
                End If

                If ((Me.材料tag.Text <> materialtag And Me.材料tag.Text <> "")) Then

                    materialtag = Me.材料tag.Text
                End If

            End If

        End If
    End Sub
End Class
