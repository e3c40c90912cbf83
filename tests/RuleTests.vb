''' <summary>
''' Drives ActList and the rule and filter dialogs through their buttons, as a user would, and
''' checks what the grids show and what is written under ActConfig. Each Gui.OnModal handler is set
''' up before the click that shows its form. Each handler body fills the form's fields and clicks
''' its buttons. Calls therefore nest as the dialogs do: the handler comes first, then the button
''' that opens the dialog. Both tests delete the rule folders they create in Finally blocks, so a
''' failing assertion still leaves no rule behind for later tests.
''' </summary>
Public Class RuleTests
    ''' <summary>The rule names the grid of ActList shows.</summary>
    Private Shared Function Names(ByVal L As 懒人读书.ActList) As List(Of String)
        ' Reads only the first cell of each row, so the assertions match on the rule name column.
        ' The list is a snapshot, so it is read again after every add or delete.
        Return L.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(R) CStr(R.Cells(0).Value)).ToList()
    End Function

    Private Shared Sub Pick(ByVal G As DataGridView, ByVal Text As String)
        ' Moves CurrentCell to the first cell of the first row whose cells in any column hold
        ' Text. First throws when nothing matches, so a wrong pick fails at the pick and not later
        ' at an edit or delete. Filters are picked this way by their 字符标识1, which is not in column
        ' 0.
        G.CurrentCell = G.Rows.Cast(Of DataGridViewRow).First(Function(R) G.Columns.Cast(Of DataGridViewColumn).Any(Function(C) CStr(R.Cells(C.Index).Value) = Text)).Cells(0)
    End Sub

    <Fact>
    Public Sub RulesAddEditDelete()
        Gui.Run(Sub()
                    Try
                        ' The ActList handler is set up here, and the 导航_采集 click after it is what
                        ' opens the list.
                        Gui.OnModal(Of 懒人读书.ActList)(
                            Sub(L)
                                ' Two rules are added so the delete further down can remove one
                                ' and show that the other survives.
                                For Each N As String In {"测试规则甲", "测试规则乙"}
                                    ' Set up before the L.Button1 click at the end of this loop,
                                    ' which opens ActConfig for a new rule.
                                    Gui.OnModal(Of 懒人读书.ActConfig)(
                                        Sub(C)
                                            ' An empty name is refused and the dialog stays open.
                                            Gui.AnswerMsgBox()
                                            C.Button1.PerformClick()
                                            ' The message-box answer is set up before the click
                                            ' that raises the box, and the last recorded message
                                            ' must name the field that was left empty.
                                            Assert.Contains("规则名称", Gui.Messages.Last())
                                            Assert.True(C.Visible)
                                            C.规则名称.Text = N
                                            ' {$Key$} is kept as literal text; both the reopened
                                            ' dialog and the saved XML must give back exactly this
                                            ' string.
                                            C.搜书地址.Text = "s.asp?k={$Key$}"
                                            ' Set to True so that clearing it on the edit can be
                                            ' seen as "False" in the file.
                                            C.搜索预加载.Checked = True
                                            C.Button1.PerformClick()
                                        End Sub)
                                    L.Button1.PerformClick()
                                Next
                                Assert.Contains("测试规则甲", Names(L))
                                Assert.Contains("测试规则乙", Names(L))
                                ' Once rows exist, both the edit button (Button2) and the delete
                                ' button (Button3) must be enabled; And evaluates both sides.
                                Assert.True(L.Button2.Enabled And L.Button3.Enabled)

                                ' Reopen one: it shows its saved values; change two.
                                Pick(L.DataGridView1, "测试规则甲")
                                Gui.OnModal(Of 懒人读书.ActConfig)(
                                    Sub(C)
                                        ' The edit dialog must load what the add saved. 包含章链标签 was
                                        ' never ticked, so it must read as unchecked.
                                        Assert.Equal("测试规则甲", C.规则名称.Text)
                                        Assert.Equal("s.asp?k={$Key$}", C.搜书地址.Text)
                                        Assert.True(C.搜索预加载.Checked)
                                        Assert.False(C.包含章链标签.Checked)
                                        ' Two fields change: 编码 gets a value for the first time,
                                        ' and 搜索预加载 flips from True to False.
                                        C.编码.Text = "UTF-8"
                                        C.搜索预加载.Checked = False
                                        C.Button1.PerformClick()
                                    End Sub)
                                L.Button2.PerformClick()
                                ' The rule is read back from its folder's 采集规则.xml, so the check
                                ' covers what was written and not only what the grid shows.
                                Dim X As New 懒人读书.Clsxml("ActConfig/测试规则甲/采集规则.xml")
                                Assert.Equal("UTF-8", X.GetNodeXml("搜索规则", "编码"))
                                ' Check boxes are stored as the text "True" or "False", so the
                                ' flipped box reads "False".
                                Assert.Equal("False", X.GetNodeXml("搜索规则", "搜索预加载"))
                                ' Fields that the edit left alone must keep their values: the
                                ' address stays the same, the unticked box is written as "False",
                                ' and an empty field such as TXT调用结束 reads back as "".
                                Assert.Equal("s.asp?k={$Key$}", X.GetNodeXml("搜索规则", "搜书地址"))
                                Assert.Equal("False", X.GetNodeXml("目录规则", "包含章链标签"))
                                Assert.Equal("", X.GetNodeXml("正文规则", "TXT调用结束"))

                                ' Delete one, answering the warning.
                                Pick(L.DataGridView1, "测试规则乙")
                                ' The delete asks for confirmation first; answering OK lets it go
                                ' ahead.
                                Gui.AnswerMsgBox(DialogResult.OK)
                                L.Button3.PerformClick()
                                ' Deleting removes the rule's whole folder under ActConfig, not
                                ' just its grid row.
                                Assert.False(IO.Directory.Exists("ActConfig/测试规则乙"))
                                Assert.DoesNotContain("测试规则乙", Names(L))
                                Assert.Contains("测试规则甲", Names(L))
                                ' Closing the list ends this handler, so the 导航_采集 click below can
                                ' return.
                                L.Close()
                            End Sub)
                        懒人读书.My.MyProject.Forms.Main.导航_采集.PerformClick()
                    Finally
                        ' Runs even when an assertion threw. The Exists check covers 测试规则乙, which
                        ' the test has normally deleted already.
                        For Each N As String In {"测试规则甲", "测试规则乙"}
                            If IO.Directory.Exists("ActConfig/" & N) Then IO.Directory.Delete("ActConfig/" & N, True)
                        Next
                    End Try
                End Sub)
    End Sub

    <Fact>
    Public Sub FiltersAddEditDelete()
        Gui.Run(Sub()
                    ' Joins cells 1 to 3 of each row with commas and joins the rows with
                    ' semicolons. For example, a 替换 filter on 广告 with an empty 字符标识2 gives
                    ' "替换,广告,".
                    Dim Rows As Func(Of 懒人读书.FilterList, String) = Function(F) String.Join(";", F.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells(1).Value & "," & R.Cells(2).Value & "," & R.Cells(3).Value))
                    ' Adds one filter. The FilterConfig handler is set up first, then F.Button1
                    ' opens the dialog, and the handler fills it and saves.
                    Dim Filter As Action(Of 懒人读书.FilterList, String, String, String) =
                        Sub(F, Way, S1, S2)
                            Gui.OnModal(Of 懒人读书.FilterConfig)(
                                Sub(C)
                                    C.过滤方式.Text = Way
                                    C.字符标识1.Text = S1
                                    C.字符标识2.Text = S2
                                    C.Button1.PerformClick()
                                End Sub)
                            F.Button1.PerformClick()
                        End Sub
                    Try
                        Gui.OnModal(Of 懒人读书.ActList)(
                            Sub(L)
                                ' The rule dialog gets a name but is closed without saving, and
                                ' the Finally removes any 测试规则丙 folder that exists.
                                Gui.OnModal(Of 懒人读书.ActConfig)(
                                    Sub(A)
                                        A.规则名称.Text = "测试规则丙"
                                        ' This handler runs when 章节内容过滤 is clicked further down.
                                        Gui.OnModal(Of 懒人读书.FilterList)(
                                            Sub(F)
                                                ' An empty 字符标识1 is refused and the dialog stays open.
                                                Gui.OnModal(Of 懒人读书.FilterConfig)(
                                                    Sub(C)
                                                        Gui.AnswerMsgBox()
                                                        C.Button1.PerformClick()
                                                        Assert.Contains("字符标识1", Gui.Messages.Last())
                                                        Assert.True(C.Visible)
                                                        ' The refused dialog is closed directly so this
                                                        ' handler returns before the real filters are added.
                                                        C.Close()
                                                    End Sub)
                                                ' This click opens the dialog whose refusal is
                                                ' checked just above.
                                                F.Button1.PerformClick()
                                                Filter(F, "替换", "广告", "")
                                                Filter(F, "删除", "<a", "</a>")
                                                ' Rows keep the order in which they were added.
                                                Assert.Equal("替换,广告,;删除,<a,</a>", Rows(F))

                                                ' 广告 is in the 字符标识1 cell, not column 0, so only
                                                ' Pick's search over every column finds it.
                                                Pick(F.DataGridView1, "广告")
                                                Gui.OnModal(Of 懒人读书.FilterConfig)(
                                                    Sub(C)
                                                        ' Joining with "|" makes the empty 字符标识2 show up as
                                                        ' a trailing bar.
                                                        Assert.Equal("替换|广告|", C.过滤方式.Text & "|" & C.字符标识1.Text & "|" & C.字符标识2.Text)
                                                        C.字符标识2.Text = "**"
                                                        C.Button1.PerformClick()
                                                    End Sub)
                                                ' The edit must change the picked row in place,
                                                ' leaving the other row and the order as they were.
                                                F.Button2.PerformClick()
                                                Assert.Equal("替换,广告,**;删除,<a,</a>", Rows(F))

                                                Pick(F.DataGridView1, "<a")
                                                Gui.AnswerMsgBox(DialogResult.OK)
                                                ' With OK answered, only the picked row is removed.
                                                F.Button3.PerformClick()
                                                Assert.Equal("替换,广告,**", Rows(F))
                                                F.Close()
                                            End Sub)
                                        ' Opens FilterList for the handler above; A.Close then
                                        ' ends the rule dialog without saving it.
                                        A.章节内容过滤.PerformClick()
                                        A.Close()
                                    End Sub)
                                ' Opens the ActConfig handled above.
                                L.Button1.PerformClick()
                                L.Close()
                            End Sub)
                        懒人读书.My.MyProject.Forms.Main.导航_采集.PerformClick()
                    Finally
                        ' Runs whether or not the steps above wrote a folder for this rule.
                        If IO.Directory.Exists("ActConfig/测试规则丙") Then IO.Directory.Delete("ActConfig/测试规则丙", True)
                    End Try
                End Sub)
    End Sub
End Class
