Imports AppCore
Imports Mono.Data.Sqlite

' App.Forms.DataEntryForm (VIP管理). The member queries are hidden, so the list stays empty and the
' jobs that look a card up run to that query and stop with its error or the form's own Catch.
Public Class MembersTests
    Inherits StockScreens

    Private Shared Function OpenScreen() As App.Forms.DataEntryForm
        SignIn()
        Dim screen As New App.Forms.DataEntryForm()
        Run(Sub() screen.Show())
        Return screen
    End Function

    Private Shared Function Modes(ByVal screen As App.Forms.DataEntryForm) As Boolean()
        Return {screen.MyTextBox1.ReadOnly, screen.ToolStripButton1.Enabled, screen.ToolStripButton2.Enabled, screen.ToolStripButton3.Enabled, screen.ToolStripButton4.Enabled, screen.ToolStripButton5.Enabled}
    End Function

    <Fact>
    Public Sub LoadLocksTheInputsAndRunsTheHiddenListQuery()
        Using screen As App.Forms.DataEntryForm = OpenScreen()
            Assert.Equal({True, True, True, True, False, False}, Modes(screen))
            Assert.False(screen.SearchComboBox1.Enabled)
            Assert.False(screen.BackgroundWorker1.IsBusy)
            ' The list is bound, and empty.
            Assert.Equal(0, Assert.IsType(Of DataTable)(screen.DataGridView2.DataSource).Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub NewUnlocksABlankMemberEditNeedsACardAndCancelLocksAgain()
        Using screen As App.Forms.DataEntryForm = OpenScreen()
            screen.ToolStripButton1.PerformClick()
            Assert.Equal({False, False, False, False, True, True}, Modes(screen))
            Assert.Equal({"", "1", "0"}, {screen.MyTextBox1.Text, screen.MyTextBox4.Text, screen.MyTextBox6.Text})
            screen.ToolStripButton4.PerformClick()
            Assert.Equal({True, True, True, True, False, False}, Modes(screen))
            screen.ToolStripButton2.PerformClick()
            Assert.True(screen.MyTextBox1.ReadOnly)
            screen.MyTextBox1.Text = "800001"
            screen.ToolStripButton2.PerformClick()
            Assert.Equal({False, False, False, False, True, True}, Modes(screen))
        End Using
    End Sub

    <Fact>
    Public Sub SaveRefusesAnEmptyCardAndOtherwiseRunsToTheHiddenCardQuery()
        Using screen As App.Forms.DataEntryForm = OpenScreen()
            screen.ToolStripButton1.PerformClick()
            Assert.Equal({GetType(Dialogs.TitleDragForm)}, Run(Sub() screen.ToolStripButton5.PerformClick()))
            screen.MyTextBox1.Text = "800001"
            screen.MyTextBox2.Text = "张三"
            Assert.Throws(Of SqliteException)(Sub() screen.ToolStripButton5.PerformClick())
            Assert.Equal({False, True}, {screen.MyTextBox1.ReadOnly, screen.ToolStripButton5.Enabled})
        End Using
    End Sub

    <Fact>
    Public Sub MemberTypeShowsItsAmountOnlyWhileAddingThroughTheHiddenTypeQuery()
        Using screen As App.Forms.DataEntryForm = OpenScreen()
            screen.SearchComboBox1.Text = "金卡"
            Assert.Equal("", screen.MyTextBox4.Text)
            screen.SearchComboBox1.Text = ""
            screen.ToolStripButton1.PerformClick()
            Assert.Throws(Of SqliteException)(Sub() screen.SearchComboBox1.Text = "银卡")
        End Using
    End Sub

    <Fact>
    Public Sub DeleteAsksThenRunsToTheHiddenDeleteAndWithoutACardDoesNothing()
        Using screen As App.Forms.DataEntryForm = OpenScreen()
            ' On opening the number boxes are empty: the delete says it failed.
            Assert.Equal({GetType(Dialogs.TitleDragForm)}, Run(Sub() screen.ToolStripButton3.PerformClick()))
            ' Cancel shows the (blank) remembered member, whose numbers the delete reads.
            screen.ToolStripButton4.PerformClick()
            Assert.Empty(Run(Sub() screen.ToolStripButton3.PerformClick()))
            screen.MyTextBox1.Text = "800001"
            Assert.Throws(Of SqliteException)(Sub() Run(Sub() screen.ToolStripButton3.PerformClick()))
        End Using
    End Sub

    <Fact>
    Public Sub FreeCardButtonAndRowClickStopQuietlyAtTheirHiddenLookups()
        Using screen As App.Forms.DataEntryForm = OpenScreen()
            screen.ToolStripButton1.PerformClick()
            Click(screen.PngButton1)
            Assert.Equal("", screen.MyTextBox1.Text)
            Dim members As New DataTable("members")
            members.Columns.Add("卡号")
            members.Rows.Add("800001")
            screen.DataGridView2.DataSource = members
            screen.DataGridView2.CurrentCell = screen.DataGridView2(0, 0)
            Click(screen.DataGridView2)
            Assert.Equal({False, True}, {screen.MyTextBox1.ReadOnly, screen.ToolStripButton5.Enabled})
        End Using
    End Sub

    <Fact>
    Public Sub ExportOfAnEmptyListGivesTheExportersNoticeAndImportOpensAFileDialog()
        Using screen As App.Forms.DataEntryForm = OpenScreen()
            Assert.Equal({GetType(Dialogs.TitleDragForm)}, Run(Sub() screen.ToolStripButton6.PerformClick()))
            Dim shown As List(Of Type) = Run(Sub() screen.ToolStripButton7.PerformClick())
            Assert.Single(shown)
        End Using
    End Sub
End Class
