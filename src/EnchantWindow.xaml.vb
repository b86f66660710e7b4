' Builds an item tag string from this dialog's inputs. Button1 queues enchantment entries in
' ListBox1, the check boxes enable their input groups and set the operation flags p1 to p5, and
' generate_Click joins the entity, enchantment, display and attribute fragments into tags and then
' closes the window. The fragments et, ech, dis and at, the flags, and tags are shared fields
' rather than locals, so MetroWindow_Loaded must run before generation to give each opening an
' empty start. A later fragment starts with a comma only when an earlier one is non-empty, so the
' order entity, enchantments, display, attributes must be kept.
Imports System.ComponentModel

Public Class EnchantWindow
    ''' <summary>
    ''' Collects the numbered lore entries built in generate_Click before they are appended to dis.
    ''' It starts empty and lives as long as the window instance.
    ''' </summary>
    Dim loo As String = ""

    ''' <summary>
    ''' The entity ID box is enabled only when id22 is "spawn_egg". The shared fragments et, dis,
    ''' ech and tags are emptied so each opening builds a new tag, and p1 to p5 go back to "0" as
    ''' the 百分比 boxes start unchecked. at is cleared at the end of generate_Click.
    ''' </summary>
    Private Sub MetroWindow_Loaded(sender As Object, e As RoutedEventArgs)
        If id22 = "spawn_egg" Then
            TextBox1.IsEnabled = True
        Else
            TextBox1.IsEnabled = False
        End If
        et = ""
        dis = ""
        ech = ""
        tags = ""
        p1 = "0"
        p2 = "0"
        p3 = "0"
        p4 = "0"
        p5 = "0"
    End Sub

    ''' <summary>
    ''' Adds one entry of the form {id:N,lvl:L}, per click for the chosen enchantment. For example,
    ''' 锋利[16] with level 5 adds "{id:16,lvl:5},". Clicking twice adds the entry twice. The trailing
    ''' comma is expected and is stripped in generate_Click once all entries are joined.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As RoutedEventArgs) Handles Button1.Click
        ' Rejects the group header items and an empty selection, which carry no id. Plain Or
        ' evaluates every comparison, which is harmless here because they are all simple string
        ' tests.
        If ComboBox1.Text = "===★装备类★===" Or ComboBox1.Text = "===★武器类★===" Or ComboBox1.Text = "===★工具类★===" Or ComboBox1.Text = "===★弓类★===" Or ComboBox1.Text = "===★其他★===" Or Me.ComboBox1.Text = "" Then
            MsgBox("请选择一项正确的附魔ID", , "提示")
        Else
            ' An empty level box falls back to lvl:1. Any other text is inserted verbatim below,
            ' with no numeric check.
            If LevelTextBox.Text = "" Then
                ' Each branch matches the exact display text of a combo item. Text that matches
                ' none of them, such as an edited entry, adds nothing and shows no message.
                If ComboBox1.Text = "保护[0]" Then
                    ListBox1.Items.Add("{id:0,lvl:1},")
                End If
                If ComboBox1.Text = "火焰保护[1]" Then
                    ListBox1.Items.Add("{id:1,lvl:1},")
                End If
                If ComboBox1.Text = "摔落保护[2]" Then
                    ListBox1.Items.Add("{id:2,lvl:1},")
                End If
                If ComboBox1.Text = "爆炸保护[3]" Then
                    ListBox1.Items.Add("{id:3,lvl:1},")
                End If
                If ComboBox1.Text = "弹射物保护[4]" Then
                    ListBox1.Items.Add("{id:4,lvl:1},")
                End If
                If ComboBox1.Text = "水下呼吸[5]" Then
                    ListBox1.Items.Add("{id:5,lvl:1},")
                End If
                If ComboBox1.Text = "水下速掘[6]" Then
                    ListBox1.Items.Add("{id:6,lvl:1},")
                End If
                If ComboBox1.Text = "荆棘[7]" Then
                    ListBox1.Items.Add("{id:7,lvl:1},")
                End If
                If ComboBox1.Text = "深海探索者[8]" Then
                    ListBox1.Items.Add("{id:8,lvl:1},")
                End If
                If ComboBox1.Text = "冰霜行者[9]" Then
                    ListBox1.Items.Add("{id:9,lvl:1},")
                End If
                If ComboBox1.Text = "锋利[16]" Then
                    ListBox1.Items.Add("{id:16,lvl:1},")
                End If
                If ComboBox1.Text = "亡灵杀手[17]" Then
                    ListBox1.Items.Add("{id:17,lvl:1},")
                End If
                If ComboBox1.Text = "节肢杀手[18]" Then
                    ListBox1.Items.Add("{id:18,lvl:1},")
                End If
                If ComboBox1.Text = "击退[19]" Then
                    ListBox1.Items.Add("{id:19,lvl:1},")
                End If
                If ComboBox1.Text = "火焰附加[20]" Then
                    ListBox1.Items.Add("{id:20,lvl:1},")
                End If
                If ComboBox1.Text = "抢夺[21]" Then
                    ListBox1.Items.Add("{id:21,lvl:1},")
                End If
                If ComboBox1.Text = "效率[32]" Then
                    ListBox1.Items.Add("{id:32,lvl:1},")
                End If
                If ComboBox1.Text = "精准采集[33]" Then
                    ListBox1.Items.Add("{id:33,lvl:1},")
                End If
                If ComboBox1.Text = "耐久[34]" Then
                    ListBox1.Items.Add("{id:34,lvl:1},")
                End If
                If ComboBox1.Text = "时运[35]" Then
                    ListBox1.Items.Add("{id:35,lvl:1},")
                End If
                If ComboBox1.Text = "力量[48]" Then
                    ListBox1.Items.Add("{id:48,lvl:1},")
                End If
                If ComboBox1.Text = "冲击[49]" Then
                    ListBox1.Items.Add("{id:49,lvl:1},")
                End If
                If ComboBox1.Text = "火矢[50]" Then
                    ListBox1.Items.Add("{id:50,lvl:1},")
                End If
                If ComboBox1.Text = "无限[51]" Then
                    ListBox1.Items.Add("{id:51,lvl:1},")
                End If
                If ComboBox1.Text = "海之眷顾[61]" Then
                    ListBox1.Items.Add("{id:61,lvl:1},")
                End If
                If ComboBox1.Text = "饵钓[62]" Then
                    ListBox1.Items.Add("{id:62,lvl:1},")
                End If
                If ComboBox1.Text = "经验修补[70]" Then
                    ListBox1.Items.Add("{id:70,lvl:1},")
                End If
            Else
                ' Same mapping as above, with the typed level concatenated in place of 1. For
                ' example, 耐久[34] with "3" adds "{id:34,lvl:3},".
                If ComboBox1.Text = "保护[0]" Then
                    ListBox1.Items.Add("{id:0,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "火焰保护[1]" Then
                    ListBox1.Items.Add("{id:1,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "摔落保护[2]" Then
                    ListBox1.Items.Add("{id:2,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "爆炸保护[3]" Then
                    ListBox1.Items.Add("{id:3,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "弹射物保护[4]" Then
                    ListBox1.Items.Add("{id:4,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "水下呼吸[5]" Then
                    ListBox1.Items.Add("{id:5,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "水下速掘[6]" Then
                    ListBox1.Items.Add("{id:6,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "荆棘[7]" Then
                    ListBox1.Items.Add("{id:7,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "深海探索者[8]" Then
                    ListBox1.Items.Add("{id:8,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "冰霜行者[9]" Then
                    ListBox1.Items.Add("{id:9,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "锋利[16]" Then
                    ListBox1.Items.Add("{id:16,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "亡灵杀手[17]" Then
                    ListBox1.Items.Add("{id:17,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "节肢杀手[18]" Then
                    ListBox1.Items.Add("{id:18,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "击退[19]" Then
                    ListBox1.Items.Add("{id:19,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "火焰附加[20]" Then
                    ListBox1.Items.Add("{id:20,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "抢夺[21]" Then
                    ListBox1.Items.Add("{id:21,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "效率[32]" Then
                    ListBox1.Items.Add("{id:32,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "精准采集[33]" Then
                    ListBox1.Items.Add("{id:33,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "耐久[34]" Then
                    ListBox1.Items.Add("{id:34,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "时运[35]" Then
                    ListBox1.Items.Add("{id:35,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "力量[48]" Then
                    ListBox1.Items.Add("{id:48,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "冲击[49]" Then
                    ListBox1.Items.Add("{id:49,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "火矢[50]" Then
                    ListBox1.Items.Add("{id:50,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "无限[51]" Then
                    ListBox1.Items.Add("{id:51,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "海之眷顾[61]" Then
                    ListBox1.Items.Add("{id:61,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "饵钓[62]" Then
                    ListBox1.Items.Add("{id:62,lvl:" + LevelTextBox.Text + "},")
                End If
                If ComboBox1.Text = "经验修补[70]" Then
                    ListBox1.Items.Add("{id:70,lvl:" + LevelTextBox.Text + "},")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' generate_Click reads CheckBox1 itself, not GroupBox1's enabled state, to decide whether an
    ''' ench list is written.
    ''' </summary>
    Private Sub CheckBox1_Click(sender As Object, e As RoutedEventArgs) Handles CheckBox1.Click
        If CheckBox1.IsChecked = True Then
            GroupBox1.IsEnabled = True
        Else
            GroupBox1.IsEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' CheckBox2 gates the whole display compound in generate_Click, and GroupBox2 only follows it
    ''' for input.
    ''' </summary>
    Private Sub CheckBox2_Click(sender As Object, e As RoutedEventArgs) Handles CheckBox2.Click
        If CheckBox2.IsChecked = True Then
            GroupBox2.IsEnabled = True
        Else
            GroupBox2.IsEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' generate_Click tests only whether NameTextBox has text, not this box. Text typed earlier is
    ''' therefore still written while CheckBox2 is checked.
    ''' </summary>
    Private Sub CheckBox3_Click(sender As Object, e As RoutedEventArgs) Handles CheckBox3.Click
        If CheckBox3.IsChecked = True Then
            NameTextBox.IsEnabled = True
        Else
            NameTextBox.IsEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' As with the name, generate_Click looks only at whether LoreTextBox is empty, not at this
    ''' box.
    ''' </summary>
    Private Sub CheckBox4_Click(sender As Object, e As RoutedEventArgs) Handles CheckBox4.Click
        If CheckBox4.IsChecked = True Then
            LoreTextBox.IsEnabled = True
        Else
            LoreTextBox.IsEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' CheckBox5 decides in generate_Click whether any AttributeModifiers list is written at all.
    ''' </summary>
    Private Sub CheckBox5_Click(sender As Object, e As RoutedEventArgs) Handles CheckBox5.Click
        If CheckBox5.IsChecked = True Then
            GroupBox3.IsEnabled = True
        Else
            GroupBox3.IsEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' Only the text box content decides in generate_Click whether an Attack modifier is added. The
    ''' operation box only sets p1 through its own click handler.
    ''' </summary>
    Private Sub AttackCheckBox_Click(sender As Object, e As RoutedEventArgs) Handles AttackCheckBox.Click
        If AttackCheckBox.IsChecked = True Then
            AttackTextBox.IsEnabled = True
            AttackOperationCheckBox.IsEnabled = True
        Else
            AttackTextBox.IsEnabled = False
            AttackOperationCheckBox.IsEnabled = False
        End If
    End Sub

    Private Sub RangeCheckBox_Click(sender As Object, e As RoutedEventArgs) Handles RangeCheckBox.Click
        If RangeCheckBox.IsChecked = True Then
            RangeTextBox.IsEnabled = True
            RangeOperationCheckBox.IsEnabled = True
        Else
            RangeTextBox.IsEnabled = False
            RangeOperationCheckBox.IsEnabled = False
        End If
    End Sub

    Private Sub HealthCheckBox_Click(sender As Object, e As RoutedEventArgs) Handles HealthCheckBox.Click
        If HealthCheckBox.IsChecked = True Then
            HealthTextBox.IsEnabled = True
            HealthOperationCheckBox.IsEnabled = True
        Else
            HealthTextBox.IsEnabled = False
            HealthOperationCheckBox.IsEnabled = False
        End If
    End Sub

    Private Sub KnockbackCheckBox_Click(sender As Object, e As RoutedEventArgs) Handles KnockbackCheckBox.Click
        If KnockbackCheckBox.IsChecked = True Then
            KnockbackTextBox.IsEnabled = True
            KnockbackOperationCheckBox.IsEnabled = True
        Else
            KnockbackTextBox.IsEnabled = False
            KnockbackOperationCheckBox.IsEnabled = False
        End If
    End Sub

    Private Sub SpeedCheckBox_Click(sender As Object, e As RoutedEventArgs) Handles SpeedCheckBox.Click
        If SpeedCheckBox.IsChecked = True Then
            SpeedTextBox.IsEnabled = True
            SpeedOperationCheckBox.IsEnabled = True
        Else
            SpeedTextBox.IsEnabled = False
            SpeedOperationCheckBox.IsEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' Handles the owner window's Closing event, whose CancelEventArgs type comes from
    ''' System.ComponentModel. The body is empty, so it neither cancels the close nor touches the
    ''' shared fragments.
    ''' </summary>
    Private Sub OwnerWindow_Closing(sender As Object, e As CancelEventArgs) Handles OwnerWindow.Closing

    End Sub

    ''' <summary>
    ''' Appends to tags rather than assigning it, so tags must already be empty, as
    ''' MetroWindow_Loaded leaves it. For example, with no entity and the list holding
    ''' "{id:16,lvl:5}," and "{id:34,lvl:3},", tags ends as
    ''' "tag:{ench:[{id:16,lvl:5},{id:34,lvl:3}]}".
    ''' </summary>
    Private Sub generate_Click(sender As Object, e As RoutedEventArgs) Handles generate.Click
        tags += "tag:{"
        ' The entity text is read even though TextBox1 is only enabled for spawn_egg. Chr(34)
        ' wraps the id in double quotes.
        If Not TextBox1.Text = "" Then
            et = ""
            et += "EntityTag:{id:" + Chr(34) + TextBox1.Text + Chr(34) + "}"
        End If
        ' When et is already non-empty, ench needs a leading comma to separate it from EntityTag.
        If CheckBox1.IsChecked = True Then
            If Not et = "" Then
                ech = ech + ",ench:["
                For Each Item In ListBox1.Items
                    ' Debug.Print only writes to the debug output and does not change the result.
                    Debug.Print(Item.ToString)
                    ech = ech + Item
                Next
                ' Strips the comma left by the last list entry. With an empty list, ech ends in
                ' "[" and is left alone, giving "ench:[]".
                If ech.EndsWith(",") Then ech = ech.Remove(ech.Length - 1, 1)
            Else
                ech = ech + "ench:["
                For Each Item In ListBox1.Items
                    Debug.Print(Item.ToString)
                    ech = ech + Item
                Next
                If ech.EndsWith(",") Then ech = ech.Remove(ech.Length - 1, 1)
            End If
            ech = ech + "]"
        End If
        If CheckBox2.IsChecked = True Then
            ' Comparison binds tighter than Not, so this reads "ech is non-empty or et is
            ' non-empty". Either one means display needs a leading comma.
            If Not ech = "" Or Not et = "" Then
                dis += ",display:{"
                If Not NameTextBox.Text = "" Then
                    dis = dis + "Name:" + Chr(34) + NameTextBox.Text + Chr(34) + ","
                End If
                If Not LoreTextBox.Text = "" Then
                    dis += "Lore:["
                    Dim i As Integer = 0
                    ' Lore text is split on vbCrLf, and each piece becomes a numbered entry
                    ' written as index:"text".
                    Dim loreLines() As String = Split(LoreTextBox.Text, vbCrLf)
                    ' The upper bound comes from getLN, so it must not exceed the last index of
                    ' loreLines, or loreLines(i) is out of range.
                    For i = 0 To getLN(LoreTextBox.Text)
                        loo = loo & i & ":" & Chr(34) & loreLines(i) & Chr(34) & ","
                    Next
                    ' Drops the comma after the last lore entry. For example, lore "a" CRLF "b"
                    ' gives 0:"a",1:"b", and dis gains Lore:[0:"a",1:"b"].
                    loo = loo.Remove(loo.Length - 1, 1)
                    dis += loo
                    dis += "]"
                End If
            Else
                ' No comma here because neither et nor ech holds anything, so display is the first
                ' fragment.
                dis += "display:{"
                If Not NameTextBox.Text = "" Then
                    dis = dis + "Name:" + Chr(34) + NameTextBox.Text + Chr(34) + ","
                End If
                If Not LoreTextBox.Text = "" Then
                    dis += "Lore:["
                    Dim i As Integer = 0
                    Dim loreLines() As String = Split(LoreTextBox.Text, vbCrLf)
                    For i = 0 To getLN(LoreTextBox.Text)
                        loo = loo & i & ":" & Chr(34) & loreLines(i) & Chr(34) & ","
                    Next
                    loo = loo.Remove(loo.Length - 1, 1)
                    dis += loo
                    dis += "]"
                End If
            End If
            ' Closes the display compound opened above, whether or not a name or lore was added.
            dis += "}"

        End If
        ' at is reset before building in both branches, so any value left from earlier code is
        ' discarded.
        If CheckBox5.IsChecked = True Then
            ' The comma is needed if any of the three earlier fragments is non-empty, which
            ' follows the same precedence as the display test.
            If Not et = "" Or Not ech = "" Or Not dis = "" Then
                at = ""
                at += ",AttributeModifiers:["
                If Not AttackTextBox.Text = "" Then
                    ' Operation comes from p1, "0" or "1" as set by AttackOperationCheckBox, and
                    ' Amount is the text inserted verbatim. Attack 5 with the box unchecked gives
                    ' {Operation:0,...,Amount:5,AttributeName:generic.attackDamage,Name:Attack},.
                    at += "{Operation:" + p1 & ",UUIDLeast:1038360883,UUIDMost:1038360883,Amount:" + AttackTextBox.Text + ",AttributeName:generic.attackDamage,Name:Attack},"
                End If
                If Not RangeTextBox.Text = "" Then
                    at += "{Operation:" + p2 & ",UUIDLeast:737347292,UUIDMost:737347292,Amount:" + RangeTextBox.Text + ",AttributeName:generic.followRange,Name:Range},"
                End If
                If Not HealthTextBox.Text = "" Then
                    at += "{Operation:" + p3 & ",UUIDLeast:137944134,UUIDMost:137944134,Amount:" + HealthTextBox.Text + ",AttributeName:generic.maxHealth,Name:Health},"
                End If
                If Not KnockbackTextBox.Text = "" Then
                    at += "{Operation:" + p4 & ",UUIDLeast:645243176,UUIDMost:645243176,Amount:" + KnockbackTextBox.Text + ",AttributeName:generic.knockbackResistance,Name:Knockback},"
                End If
                If Not SpeedTextBox.Text = "" Then
                    at += "{Operation:" + p5 & ",UUIDLeast:645243176,UUIDMost:645243176,Amount:" + SpeedTextBox.Text + ",AttributeName:generic.movementSpeed,Name:Speed},"
                End If
                ' Removes the comma after the last modifier. If no amount box has text, the result
                ' is AttributeModifiers:[].
                If at.EndsWith(",") Then at = at.Remove(at.Length - 1, 1)
                at += "]"
            Else
                ' This branch runs when attributes are the first fragment, so there is no leading
                ' comma.
                at = ""
                at += "AttributeModifiers:["
                If Not AttackTextBox.Text = "" Then
                    at += "{Operation:" + p1 & ",UUIDLeast:1038360883,UUIDMost:1038360883,Amount:" + AttackTextBox.Text + ",AttributeName:generic.attackDamage,Name:Attack},"
                End If
                If Not RangeTextBox.Text = "" Then
                    at += "{Operation:" + p2 & ",UUIDLeast:737347292,UUIDMost:737347292,Amount:" + RangeTextBox.Text + ",AttributeName:generic.followRange,Name:Range},"
                End If
                If Not HealthTextBox.Text = "" Then
                    at += "{Operation:" + p3 & ",UUIDLeast:137944134,UUIDMost:137944134,Amount:" + HealthTextBox.Text + ",AttributeName:generic.maxHealth,Name:Health},"
                End If
                If Not KnockbackTextBox.Text = "" Then
                    at += "{Operation:" + p4 & ",UUIDLeast:645243176,UUIDMost:645243176,Amount:" + KnockbackTextBox.Text + ",AttributeName:generic.knockbackResistance,Name:Knockback},"
                End If
                If Not SpeedTextBox.Text = "" Then
                    at += "{Operation:" + p5 & ",UUIDLeast:645243176,UUIDMost:645243176,Amount:" + SpeedTextBox.Text + ",AttributeName:generic.movementSpeed,Name:Speed},"
                End If
                If at.EndsWith(",") Then at = at.Remove(at.Length - 1, 1)
                at += "]"
            End If
        End If
        ' MsgBox is modal, so tags is only assembled after the user dismisses the message. The
        ' close follows right after that.
        MsgBox("参数生成成功，请关闭此窗口", , "")
        ' Joins the fragments in fixed order. Each one already carries its own leading comma when
        ' needed, so no separator is added here.
        tags += et + ech + dis + at
        tags += "}"
        ' Clears the fragments while tags keeps the finished string, so only tags carries the
        ' result out of the window.
        et = ""
        ech = ""
        dis = ""
        at = ""
        Me.Close()
    End Sub

    ''' <summary>
    ''' p1 to p5 hold the Operation value as text for direct concatenation. Checked means "1",
    ''' otherwise "0", matching the reset in MetroWindow_Loaded.
    ''' </summary>
    Private Sub AttackOperationCheckBox_Click(sender As Object, e As RoutedEventArgs) Handles AttackOperationCheckBox.Click
        If AttackOperationCheckBox.IsChecked = True Then
            p1 = "1"
        Else
            p1 = "0"
        End If
    End Sub

    ''' <summary>
    ''' Sets the Operation value used for the followRange modifier.
    ''' </summary>
    Private Sub RangeOperationCheckBox_Click(sender As Object, e As RoutedEventArgs) Handles RangeOperationCheckBox.Click
        If RangeOperationCheckBox.IsChecked = True Then
            p2 = "1"
        Else
            p2 = "0"
        End If
    End Sub

    ''' <summary>
    ''' Sets the Operation value used for the maxHealth modifier.
    ''' </summary>
    Private Sub HealthOperationCheckBox_Click(sender As Object, e As RoutedEventArgs) Handles HealthOperationCheckBox.Click
        If HealthOperationCheckBox.IsChecked = True Then
            p3 = "1"
        Else
            p3 = "0"
        End If
    End Sub

    ''' <summary>
    ''' Sets the Operation value used for the knockbackResistance modifier.
    ''' </summary>
    Private Sub KnockbackOperationCheckBox_Click(sender As Object, e As RoutedEventArgs) Handles KnockbackOperationCheckBox.Click
        If KnockbackOperationCheckBox.IsChecked = True Then
            p4 = "1"
        Else
            p4 = "0"
        End If
    End Sub

    ''' <summary>
    ''' Sets the Operation value used for the movementSpeed modifier.
    ''' </summary>
    Private Sub SpeedOperationCheckBox_Click(sender As Object, e As RoutedEventArgs) Handles SpeedOperationCheckBox.Click
        If SpeedOperationCheckBox.IsChecked = True Then
            p5 = "1"
        Else
            p5 = "0"
        End If
    End Sub

    ''' <summary>
    ''' Clears every queued enchantment. Generating afterwards with CheckBox1 checked then writes an
    ''' empty ench list.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As RoutedEventArgs) Handles Button2.Click
        ListBox1.Items.Clear()
    End Sub
End Class
