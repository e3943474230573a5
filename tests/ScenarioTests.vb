''' <summary>
''' Tests the main window's message grid: messages of each kind are added through the Add dialog,
''' edited in place, toggled for display by double-click, moved and deleted. Row turns one grid row
''' into a semicolon-joined text of six named columns, so a whole row is compared at once.
''' AddFourLines builds the same four-line message for two of the tests. Every test starts fresh,
''' collects message boxes and closes the main window at the end.
''' </summary>
Public Class ScenarioTests
    ''' <summary>
    ''' The columns come in a fixed order: Display, Type, Description, Font, scroll and Duration.
    ''' One expected string such as True;Text;Hello;Big Caps;True;7 then checks the whole row.
    ''' </summary>
    Private Shared Function Row(main As frmMain, index As Integer) As String
        Dim cells = main.DataGridViewMessages.Rows(index).Cells
        Return String.Join(";", {cells("Display").Value, cells("Type").Value, cells("Description").Value, cells("Font").Value, cells("scroll").Value, cells("Duration").Value})
    End Function

    Private Shared Sub AddFourLines(main As frmMain)
        UI.AddMessage(main.btnAdd, Sub(dialog)
                                       dialog.combKind.SelectedItem = "Text (Up to 4 lines)"
                                       UI.WhenShown(Of frm2Lines)(Sub(lines)
                                                                      lines.TextBoxLine1.Text = "Top"
                                                                      lines.cmbLine1Font.SelectedItem = "Big"
                                                                      lines.chkScroll1.Checked = True
                                                                      lines.TextBoxLine2.Text = "At "
                                                                      lines.btnTimeL2.PerformClick()
                                                                      lines.btnOk.PerformClick()
                                                                  End Sub)
                                       dialog.btn4Lines.PerformClick()
                                   End Sub)
    End Sub

    <Fact>
    Public Sub AddShowsEveryKindInTheGrid()
        UI.Run(Sub()
                   UI.CollectMessages()
                   Dim main = UI.StartMain(fresh:=True)
                   ' No kind is chosen here, and the row's Type comes out as Text.
                   UI.AddMessage(main.btnAdd, Sub(dialog)
                                                  dialog.cbDisplay.Checked = True
                                                  dialog.txtText.Text = "Hello"
                                                  dialog.cmbFont.SelectedItem = "Big Caps"
                                                  dialog.cbScroll.Checked = True
                                                  dialog.UpDownDuration.SelectedItem = 7
                                              End Sub)
                   AddFourLines(main)
                   UI.AddMessage(main.btnAdd, Sub(dialog)
                                                  dialog.combKind.SelectedItem = "Graphic"
                                                  UI.WhenShown(Of AeroForm)(Sub(library)
                                                                                UI.Click(library.pb2)
                                                                                library.btnSelectGraphic.PerformClick()
                                                                            End Sub)
                                                  dialog.btnGraphics.PerformClick()
                                              End Sub)
                   ' These three kinds are added with default settings, which give Small font, no
                   ' scroll and duration 1 in their rows.
                   For Each kind In {"Temperature", "Date", "Time"}
                       UI.AddMessage(main, kind)
                   Next

                   Assert.Equal("True;Text;Hello;Big Caps;True;7", Row(main, 0))
                   Assert.Equal("False;Text (Up to 4 lines);Top|At #TIME# ||;Big;True;1", Row(main, 1))
                   ' The graphic message stores the slot number picked, here 2, as its
                   ' Description.
                   Assert.Equal("False;Graphic;2;Small;False;1", Row(main, 2))
                   ' Temperature shows a placeholder text, and Date shows today's date as CStr
                   ' gives it in the current culture.
                   Assert.Equal("False;Temperature;--C˚;Small;False;1", Row(main, 3))
                   Assert.Equal("False;Date;" & CStr(Date.Today) & ";Small;False;1", Row(main, 4))
                   ' For Time, only the hour and colon are checked, so the minute changing during
                   ' the test cannot make it fail.
                   Assert.StartsWith("False;Time;" & TimeOfDay.Hour & ":", Row(main, 5))
                   Assert.True(main.btnEdit.Enabled AndAlso main.ToolStripButtonUpload.Enabled)
                   main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub EditChangesTheSelectedRowAndTheDisplayCellToggles()
        UI.Run(Sub()
                   UI.CollectMessages()
                   Dim main = UI.StartMain(fresh:=True)
                   UI.AddMessage(main, "Text", "First")
                   AddFourLines(main)

                   ' Edit acts on the row of the current cell, so setting CurrentCell picks row 0.
                   main.DataGridViewMessages.CurrentCell = main.DataGridViewMessages.Rows(0).Cells(2)
                   UI.AddMessage(main.btnEdit, Sub(dialog)
                                                   Assert.Equal("First", dialog.txtText.Text)
                                                   dialog.txtText.Text = "Changed"
                                               End Sub)
                   ' The row count staying at 2 shows that Edit replaced row 0 instead of adding a
                   ' row.
                   Assert.Equal(2, main.DataGridViewMessages.Rows.Count)
                   Assert.Equal("False;Text;Changed;Small;False;1", Row(main, 0))

                   main.DataGridViewMessages.CurrentCell = main.DataGridViewMessages.Rows(1).Cells(2)
                   Dim shownLine1 As String = "", shownFont1 As Object = Nothing, shownLine2 As String = ""
                   UI.AddMessage(main.btnEdit, Sub(dialog)
                                                   UI.WhenShown(Of frm2Lines)(Sub(lines)
                                                                                  shownLine1 = lines.TextBoxLine1.Text
                                                                                  shownFont1 = lines.cmbLine1Font.SelectedItem
                                                                                  shownLine2 = lines.TextBoxLine2.Text
                                                                                  lines.TextBoxLine3.Text = "Third"
                                                                                  lines.btnOk.PerformClick()
                                                                              End Sub)
                                                   dialog.btn4Lines.PerformClick()
                                               End Sub)
                   Assert.Equal({"Top", "Big", "At #TIME# "}, {shownLine1, shownFont1, shownLine2})
                   Assert.Equal("Top|At #TIME# |Third|", main.DataGridViewMessages.Rows(1).Cells("Description").Value)

                   main.DataGridViewMessages.CurrentCell = main.DataGridViewMessages.Rows(1).Cells(0)
                   ' OnCellMouseDoubleClick is protected, so reflection calls it directly. The
                   ' call sends a left double-click on column 0, row 1, the Display cell of the
                   ' four-line message.
                   Dim doubleClick = GetType(DataGridView).GetMethod("OnCellMouseDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                   doubleClick.Invoke(main.DataGridViewMessages, {New DataGridViewCellMouseEventArgs(0, 1, 1, 1, New MouseEventArgs(MouseButtons.Left, 2, 1, 1, 0))})
                   ' The cell was False when the message was added, so the double-click turned it
                   ' True, and no row was added.
                   Assert.Equal(True, main.DataGridViewMessages.Rows(1).Cells(0).Value)
                   Assert.Equal(2, main.DataGridViewMessages.Rows.Count)

                   main.DataGridViewMessages.CurrentCell = main.DataGridViewMessages.Rows(0).Cells(2)
                   UI.AddMessage(main.btnEdit, Sub(dialog)
                                                   dialog.combKind.SelectedItem = "Text (Up to 4 lines)"
                                                   UI.WhenShown(Of frm2Lines)(Sub(lines)
                                                                                  shownLine1 = lines.TextBoxLine1.Text
                                                                                  lines.btnOk.PerformClick()
                                                                              End Sub)
                                                   dialog.btn4Lines.PerformClick()
                                               End Sub)
                   Assert.Equal("Changed", shownLine1)
                   main.Close()
               End Sub)
    End Sub

    <Fact>
    Public Sub MoveReordersWithMessagesAtTheEndsAndDeleteFollowsTheRowCount()
        UI.Run(Sub()
                   Dim messages = UI.CollectMessages()
                   Dim main = UI.StartMain(fresh:=True)
                   For Each letter In {"A", "B", "C"}
                       UI.AddMessage(main, "Text", letter)
                   Next
                   ' Joining the Descriptions reads the grid's order as one string, such as ABC.
                   Dim order = Function() String.Join("", main.DataGridViewMessages.Rows.Cast(Of DataGridViewRow).Select(Function(r) r.Cells("Description").Value))

                   main.DataGridViewMessages.CurrentCell = main.DataGridViewMessages.Rows(0).Cells(2)
                   ' Move Up on the top row only shows a box, and Move Down then puts A below B,
                   ' giving BAC.
                   main.btnMoveUp.PerformClick()
                   main.btnMoveDown.PerformClick()
                   Assert.Equal("BAC", order())
                   main.DataGridViewMessages.CurrentCell = main.DataGridViewMessages.Rows(2).Cells(2)
                   ' Move Down on the bottom row, C, shows a box, and Move Up then puts C above A,
                   ' giving BCA.
                   main.btnMoveDown.PerformClick()
                   main.btnMoveUp.PerformClick()
                   Assert.Equal("BCA", order())
                   UI.Settle()
                   ' Skip(1) drops the box that came before the moves. The two after it are the
                   ' top and bottom warnings, in that order.
                   Assert.Equal({"The message is already on top", "The message is already on bottom"}, messages.Skip(1))

                   main.DataGridViewMessages.CurrentCell = main.DataGridViewMessages.Rows(1).Cells(2)
                   ' Deleting row 1, which holds C, leaves BA.
                   main.btnDelete.PerformClick()
                   Assert.Equal("BA", order())
                   ' Two more deletes empty the grid without a new selection, so each delete finds
                   ' a remaining row to remove.
                   main.btnDelete.PerformClick()
                   main.btnDelete.PerformClick()
                   Assert.Equal(0, main.DataGridViewMessages.Rows.Count)
                   ' With no rows left, Delete, Edit, Move Up and Upload are all disabled.
                   Assert.False(main.btnDelete.Enabled OrElse main.btnEdit.Enabled OrElse main.btnMoveUp.Enabled OrElse main.ToolStripButtonUpload.Enabled)
                   main.Close()
               End Sub)
    End Sub
End Class
