Imports System.IO
Imports System.Reflection
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet

' Export to Excel from the main window (the grid's menu item "Export to Excel"): the open table goes to the .xlsx file named in the save dialog.
Public Class ExcelTests
    <Fact>
    Public Sub Export_menu_writes_the_open_table_to_the_named_file()
        Maria.FreshDb("xl_export", "CREATE TABLE people (id INT, name VARCHAR(20))", "INSERT INTO people VALUES (1, 'Ann'), (2, 'Bob'), (3, 'Cy')")
        Dim target = Path.Combine(Path.GetTempPath(), "xl_export_people.xlsx")
        File.Delete(target)
        Dim dialogs = 0
        UI.Run(Sub()
                   Dim main = Session.MainWindow("xl_export")
                   UI.OnModal = Sub(f)
                                    dialogs += 1
                                    SaveAs(f, target)
                                End Sub
                   ' The tree is refreshed with its own button; the table opens as a double click on its node opens it.
                   main.ToolStripButton5.PerformClick()
                   main.TreeView1.SelectedNode = main.TreeView1.Nodes(0).Nodes(0).Nodes.Cast(Of TreeNode).First(Function(n) n.Text = "people")
                   UI.CallPrivate(main, "two_clicks")
                   main.cmsExcel.PerformClick()
                   UI.OnModal = Nothing
                   Assert.Equal(1, dialogs)
                   Assert.Equal("Export info|The current table [people] has successfully been exported to " & target, UI.LastMessage())
               End Sub)
        Using doc = SpreadsheetDocument.Open(target, False)
            Dim cells = doc.WorkbookPart.WorksheetParts.First().Worksheet.Descendants(Of Cell)().Select(Function(c) c.CellReference.Value & "=" & c.InnerText)
            Assert.Equal({"O1=ELRANEX SQL - Export", "A2=id", "B2=name", "A3=1", "B3=Ann", "A4=2", "B4=Bob", "A5=3", "B5=Cy"}, cells)
        End Using
    End Sub

    ' Answers Mono's save dialog as a user does: types the file name and presses Save.
    Private Shared Sub SaveAs(f As Form, fileName As String)
        Const all = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim dlg = f.GetType.GetField("owner", all).GetValue(f)
        CType(GetType(FileDialog).GetField("fileNameComboBox", all).GetValue(dlg), ComboBox).Text = fileName
        CType(GetType(FileDialog).GetField("openSaveButton", all).GetValue(dlg), Button).PerformClick()
    End Sub
End Class
