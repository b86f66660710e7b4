' Drives a window that builds one tag string from the user's choices and leaves it in tagg before
' closing. The checkbox and toggle handlers only enable or disable their input groups. Button1
' appends one enchantment entry per click to ListBox1, and Button2 empties that list.
' generate_Click then joins up to four sections in a fixed order (entity tag, enchantments,
' display, attribute modifiers), each held in its own string: ett, ench, diss and aat. A section
' opens with a comma only when an earlier section holds text, and all four strings are cleared
' after joining.
Imports System.Windows
Imports System.Diagnostics

Public Class SecondWindowView
    ''' <summary>
    ''' Collects the numbered lore entries built in generate_Click, which is the only place in this
    ''' class that appends to it or trims it.
    ''' </summary>
    Dim lo As String = ""


    ''' <summary>
    ''' Enables GroupBox1 only when the box is checked. IsChecked is a nullable Boolean, so an
    ''' indeterminate (Nothing) state does not compare as True and disables the group. CheckBox2,
    ''' CheckBox3, CheckBox4 and CheckBox5 follow the same pattern for GroupBox2, nm, lore and
    ''' GroupBox3.
    ''' </summary>
    Private Sub CheckBox1_Click(sender As Object, e As RoutedEventArgs) Handles CheckBox1.Click
        If CheckBox1.IsChecked = True Then
            GroupBox1.IsEnabled = True
        Else
            GroupBox1.IsEnabled = False
        End If
    End Sub


    Private Sub CheckBox2_Click(sender As Object, e As RoutedEventArgs) Handles CheckBox2.Click
        If CheckBox2.IsChecked = True Then
            GroupBox2.IsEnabled = True
        Else
            GroupBox2.IsEnabled = False
        End If
    End Sub

    Private Sub CheckBox3_Click(sender As Object, e As RoutedEventArgs) Handles CheckBox3.Click
        If CheckBox3.IsChecked = True Then
            nm.IsEnabled = True
        Else
            nm.IsEnabled = False
        End If
    End Sub

    Private Sub CheckBox4_Click(sender As Object, e As RoutedEventArgs) Handles CheckBox4.Click
        If CheckBox4.IsChecked = True Then
            lore.IsEnabled = True
        Else
            lore.IsEnabled = False
        End If
    End Sub

    Private Sub CheckBox5_Click(sender As Object, e As RoutedEventArgs) Handles CheckBox5.Click
        If CheckBox5.IsChecked = True Then
            GroupBox3.IsEnabled = True
        Else
            GroupBox3.IsEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' Enables the attack amount box and its percentage option together, so neither can be edited
    ''' while the modifier is off. The Range, Health, Knockback and Speed toggles below do the same
    ''' for their pairs.
    ''' </summary>
    Private Sub AttackToggle_Click(sender As Object, e As RoutedEventArgs) Handles AttackToggle.Click
        If AttackToggle.IsChecked = True Then
            AttackBox.IsEnabled = True
            AttackOperation.IsEnabled = True
        Else
            AttackBox.IsEnabled = False
            AttackOperation.IsEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' Handles both Checked and Unchecked rather than Click, so it also runs when IsChecked is
    ''' changed from code, not only on a user click. The Health toggle below is wired the same way.
    ''' </summary>
    Private Sub RangeToggle_Checked(sender As Object, e As RoutedEventArgs) Handles RangeToggle.Checked, RangeToggle.Unchecked
        If RangeToggle.IsChecked = True Then
            RangeBox.IsEnabled = True
            RangeOperation.IsEnabled = True
        Else
            RangeBox.IsEnabled = False
            RangeOperation.IsEnabled = False
        End If
    End Sub

    Private Sub HealthToggle_Checked(sender As Object, e As RoutedEventArgs) Handles HealthToggle.Checked, HealthToggle.Unchecked
        If HealthToggle.IsChecked = True Then
            HealthBox.IsEnabled = True
            HealthOperation.IsEnabled = True
        Else
            HealthBox.IsEnabled = False
            HealthOperation.IsEnabled = False
        End If
    End Sub

    Private Sub KnockbackToggle_Click(sender As Object, e As RoutedEventArgs) Handles KnockbackToggle.Click
        If KnockbackToggle.IsChecked = True Then
            KnockbackBox.IsEnabled = True
            KnockbackOperation.IsEnabled = True
        Else
            KnockbackBox.IsEnabled = False
            KnockbackOperation.IsEnabled = False
        End If
    End Sub

    Private Sub SpeedToggle_Click(sender As Object, e As RoutedEventArgs) Handles SpeedToggle.Click
        If SpeedToggle.IsChecked = True Then
            SpeedBox.IsEnabled = True
            SpeedOperation.IsEnabled = True
        Else
            SpeedBox.IsEnabled = False
            SpeedOperation.IsEnabled = False
        End If
    End Sub

    ''' <summary>
    ''' Appends one enchantment entry to ListBox1 per click, chosen by exact match of ComboBox1.Text
    ''' against the listed labels. Text that matches no label adds nothing and shows no message.
    ''' Each entry ends with a comma, which generate_Click strips from the last one.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As RoutedEventArgs) Handles Button1.Click
        ' Rejects the five category-header entries and an empty selection, so only real
        ' enchantment labels reach the matching below.
        If ComboBox1.Text = "===★装备类★===" Or ComboBox1.Text = "===★武器类★===" Or ComboBox1.Text = "===★工具类★===" _
            Or ComboBox1.Text = "===★弓类★===" Or ComboBox1.Text = "===★其他★===" Or ComboBox1.Text = "" Then
            MsgBox("请选择一项正确的附魔ID", , "提示")
        Else
            ' An empty level box falls back to level 1; for example, the label ending in [16] adds
            ' {id:16,lvl:1},.
            If echlvl.Text = "" Then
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
                ' The level text is inserted as typed with no number check. A level box of 5 with
                ' the [16] label gives {id:16,lvl:5},, and any other text lands in the entry
                ' unchanged.
                If ComboBox1.Text = "保护[0]" Then
                    ListBox1.Items.Add("{id:0,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "火焰保护[1]" Then
                    ListBox1.Items.Add("{id:1,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "摔落保护[2]" Then
                    ListBox1.Items.Add("{id:2,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "爆炸保护[3]" Then
                    ListBox1.Items.Add("{id:3,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "弹射物保护[4]" Then
                    ListBox1.Items.Add("{id:4,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "水下呼吸[5]" Then
                    ListBox1.Items.Add("{id:5,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "水下速掘[6]" Then
                    ListBox1.Items.Add("{id:6,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "荆棘[7]" Then
                    ListBox1.Items.Add("{id:7,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "深海探索者[8]" Then
                    ListBox1.Items.Add("{id:8,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "冰霜行者[9]" Then
                    ListBox1.Items.Add("{id:9,lvl:" & echlvl.Text & "},")
                End If


                If ComboBox1.Text = "锋利[16]" Then
                    ListBox1.Items.Add("{id:16,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "亡灵杀手[17]" Then
                    ListBox1.Items.Add("{id:17,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "节肢杀手[18]" Then
                    ListBox1.Items.Add("{id:18,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "击退[19]" Then
                    ListBox1.Items.Add("{id:19,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "火焰附加[20]" Then
                    ListBox1.Items.Add("{id:20,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "抢夺[21]" Then
                    ListBox1.Items.Add("{id:21,lvl:" & echlvl.Text & "},")
                End If


                If ComboBox1.Text = "效率[32]" Then
                    ListBox1.Items.Add("{id:32,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "精准采集[33]" Then
                    ListBox1.Items.Add("{id:33,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "耐久[34]" Then
                    ListBox1.Items.Add("{id:34,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "时运[35]" Then
                    ListBox1.Items.Add("{id:35,lvl:" & echlvl.Text & "},")
                End If


                If ComboBox1.Text = "力量[48]" Then
                    ListBox1.Items.Add("{id:48,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "冲击[49]" Then
                    ListBox1.Items.Add("{id:49,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "火矢[50]" Then
                    ListBox1.Items.Add("{id:50,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "无限[51]" Then
                    ListBox1.Items.Add("{id:51,lvl:" & echlvl.Text & "},")
                End If


                If ComboBox1.Text = "海之眷顾[61]" Then
                    ListBox1.Items.Add("{id:61,lvl:" & echlvl.Text & "},")
                End If
                If ComboBox1.Text = "饵钓[62]" Then
                    ListBox1.Items.Add("{id:62,lvl:" & echlvl.Text & "},")
                End If

                If ComboBox1.Text = "经验修补[70]" Then
                    ListBox1.Items.Add("{id:70,lvl:" & echlvl.Text & "},")
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties the enchantment list, so if CheckBox1 is checked the next generate writes ench:[]
    ''' with no entries.
    ''' </summary>
    Private Sub Button2_Click(sender As Object, e As RoutedEventArgs) Handles Button2.Click

        ListBox1.Items.Clear()
    End Sub


    ''' <summary>
    ''' Builds the final string in tagg from the enabled sections, then shows a message and closes
    ''' the window. Sections are added in a fixed order, and each one checks whether earlier
    ''' sections are non-empty to decide whether it needs a leading comma.
    ''' </summary>
    Private Sub generate_Click(sender As Object, e As RoutedEventArgs) Handles generate.Click

        ' tagg is appended to rather than assigned, so any text it already holds stays in front of
        ' the new tag:{ prefix.
        tagg = tagg & "tag:{"

        ' The entity tag is built only from non-empty TextBox1 text, which is wrapped in quotes.
        ' ett is cleared first so only this section's text is kept.
        If TextBox1.Text <> "" Then
            ett = ""
            ett = ett & "EntityTag:{id:" & """" & TextBox1.Text & """" & "}"
        End If

        ' The two branches differ only in the leading comma, which is needed when ett already
        ' holds the entity tag so the sections stay separated.
        If CheckBox1.IsChecked = True Then
            If ett <> "" Then
                ench += ",ench:["
                For Each item In ListBox1.Items
                    Debug.Print(item.ToString())
                    ench += item
                Next
                ' Drops the comma left by the last list entry. For example, entries {id:0,lvl:1},
                ' and {id:16,lvl:3}, become ench:[{id:0,lvl:1},{id:16,lvl:3}] once the bracket is
                ' closed. An empty list leaves no comma, so the result is ench:[].
                If ench.EndsWith(",") Then ench = ench.Remove(ench.Length - 1, 1)
            Else
                ench += "ench:["
                For Each item In ListBox1.Items
                    Debug.Print(item.ToString())
                    ench += item
                Next
                If ench.EndsWith(",") Then ench = ench.Remove(ench.Length - 1, 1)
            End If
            ench += "]"
        End If

        If CheckBox2.IsChecked = True Then
            ' Display needs a leading comma when either earlier section produced text. The name is
            ' quoted and followed by a comma.
            If ench <> "" Or ett <> "" Then
                diss += ",display:{"
                If nm.Text <> "" Then
                    diss = diss & "Name:" & """" & nm.Text & ""","
                End If

                If lore.Text <> "" Then
                    diss += "Lore:["

                    Dim tmp() As String
                    ' Lore lines are split on CR+LF only, so each line of the box becomes one
                    ' element of tmp.
                    tmp = Split(lore.Text, vbCrLf)
                    Dim len As Integer = getLN(lore.Text)
                    ' Runs from 0 through the value getLN returns and indexes tmp directly, so
                    ' that value must not exceed tmp's last index or the loop throws. With two
                    ' lines a and b and a result of 1, lo becomes 0:"a",1:"b",.
                    For i = 0 To len
                        lo = lo & i & ":" & """" & tmp(i) & ""","
                    Next
                    ' Removes the trailing comma from the last lore entry before lo is copied into
                    ' diss.
                    lo = lo.Remove(lo.Length - 1, 1)
                    diss += lo
                    diss += "]"

                End If

            Else
                diss += "display:{"
                If nm.Text <> "" Then
                    diss = diss & "Name:" & """" & nm.Text & ""","
                End If

                If lore.Text <> "" Then
                    diss += "Lore:["

                    Dim tmp() As String
                    tmp = Split(lore.Text, vbCrLf)
                    Dim len As Integer = getLN(lore.Text)
                    For i = 0 To len
                        lo = lo & i & ":" & """" & tmp(i) & ""","
                    Next
                    lo = lo.Remove(lo.Length - 1, 1)
                    diss += lo
                    diss += "]"

                End If
            End If
            ' Closes the display compound in both branches, after Name and Lore.
            diss += "}"
        End If

        If CheckBox5.IsChecked = True Then
            ' Each modifier's Operation is "1" when its 百分比 box is checked, else "0".
            p1 = If(AttackOperation.IsChecked = True, "1", "0")
            p2 = If(RangeOperation.IsChecked = True, "1", "0")
            p3 = If(HealthOperation.IsChecked = True, "1", "0")
            p4 = If(KnockbackOperation.IsChecked = True, "1", "0")
            p5 = If(SpeedOperation.IsChecked = True, "1", "0")
            ' The modifier list needs a leading comma when any of the three earlier sections
            ' produced text. aat is reset so only this call's modifiers are kept.
            If ett <> "" Or ench <> "" Or diss <> "" Then
                aat = ""
                aat += ",AttributeModifiers:["
                If AttackBox.Text <> "" Then
                    ' Each filled box adds one modifier made of its Operation flag, fixed UUID
                    ' numbers, the amount text as typed and its attribute name. For example,
                    ' attack 5 with the percentage box unchecked starts {Operation:0, and carries
                    ' Amount:5.
                    aat = aat & "{Operation:" & p1 & ",UUIDLeast:1038360883,UUIDMost:1038360883,Amount:" & AttackBox.Text & ",AttributeName:generic.attackDamage,Name:Attack},"
                End If

                If RangeBox.Text <> "" Then
                    aat = aat & "{Operation:" & p2 & ",UUIDLeast:737347292,UUIDMost:737347292,Amount:" & RangeBox.Text & ",AttributeName:generic.followRange,Name:Range},"
                End If

                If HealthBox.Text <> "" Then
                    aat = aat & "{Operation:" & p3 & ",UUIDLeast:137944134,UUIDMost:137944134,Amount:" & HealthBox.Text & ",AttributeName:generic.maxHealth,Name:Health},"
                End If

                If KnockbackBox.Text <> "" Then
                    aat = aat & "{Operation:" & p4 & ",UUIDLeast:645243176,UUIDMost:645243176,Amount:" & KnockbackBox.Text & ",AttributeName:generic.knockbackResistance,Name:Knockback},"
                End If

                If SpeedBox.Text <> "" Then
                    aat = aat & "{Operation:" & p5 & ",UUIDLeast:645243176,UUIDMost:645243176,Amount:" & SpeedBox.Text & ",AttributeName:generic.movementSpeed,Name:Speed},"
                End If

                ' Strips the last modifier's comma. If no box was filled, the section is just
                ' AttributeModifiers:[] with its optional leading comma.
                If aat.EndsWith(",") Then aat = aat.Remove(aat.Length - 1, 1)
                aat += "]"
            Else
                aat = ""
                aat += "AttributeModifiers:["
                If AttackBox.Text <> "" Then
                    aat = aat & "{Operation:" & p1 & ",UUIDLeast:1038360883,UUIDMost:1038360883,Amount:" & AttackBox.Text & ",AttributeName:generic.attackDamage,Name:Attack},"
                End If

                If RangeBox.Text <> "" Then
                    aat = aat & "{Operation:" & p2 & ",UUIDLeast:737347292,UUIDMost:737347292,Amount:" & RangeBox.Text & ",AttributeName:generic.followRange,Name:Range},"
                End If

                If HealthBox.Text <> "" Then
                    aat = aat & "{Operation:" & p3 & ",UUIDLeast:137944134,UUIDMost:137944134,Amount:" & HealthBox.Text & ",AttributeName:generic.maxHealth,Name:Health},"
                End If

                If KnockbackBox.Text <> "" Then
                    aat = aat & "{Operation:" & p4 & ",UUIDLeast:645243176,UUIDMost:645243176,Amount:" & KnockbackBox.Text & ",AttributeName:generic.knockbackResistance,Name:Knockback},"
                End If

                If SpeedBox.Text <> "" Then
                    aat = aat & "{Operation:" & p5 & ",UUIDLeast:645243176,UUIDMost:645243176,Amount:" & SpeedBox.Text & ",AttributeName:generic.movementSpeed,Name:Speed},"
                End If

                If aat.EndsWith(",") Then aat = aat.Remove(aat.Length - 1, 1)
                aat += "]"
            End If
        End If

        ' Joins the sections in order and closes the compound. For example, only CheckBox1 checked
        ' with one entry, and every other section empty, appends tag:{ench:[{id:0,lvl:1}]} to
        ' tagg.
        tagg = tagg & ett & ench & diss & aat
        tagg = tagg & "}"

        ' Clearing the section strings lets the next generate start with empty sections. ench and
        ' diss are appended to with += above, so without this step their old text would be
        ' repeated.
        ett = ""
        ench = ""
        diss = ""
        aat = ""
        MsgBox("nbt已生成完毕，请关闭该窗口", , "")
        ' Closing the window after the message leaves the built string in tagg.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The entity-id box is editable only when id11 is spawn_egg. Disabling it keeps any text it
    ''' already holds, and generate_Click still uses that text when it is non-empty.
    ''' </summary>
    Private Sub MetroWindow_Loaded(sender As Object, e As RoutedEventArgs)
        If id11 = "spawn_egg" Then
            TextBox1.IsEnabled = True
        Else
            TextBox1.IsEnabled = False
        End If
    End Sub
End Class
