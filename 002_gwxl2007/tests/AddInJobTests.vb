Imports System.IO
Imports gwxl2007
Imports Microsoft.Office.Interop
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class AddInJobTests

    ''' <summary>
    ''' Documents are numbered from 1 in the order given, so Loaded("Budget", "Plan") stores 1
    ''' Budget and 2 Plan. The add-in is not loaded yet, so a test can still set its environment
    ''' first.
    ''' </summary>
    Private Shared Function Loaded(ParamArray titles As String()) As AddInHost
        Dim host As New AddInHost()
        For i As Integer = 0 To titles.Length - 1
            host.AddDocument(i + 1, titles(i))
        Next
        Return host
    End Function

    ' The add-in loaded, with the store's document 1, Budget, opened through it.
    Private Shared Function BudgetOpened() As AddInHost
        Dim host As AddInHost = Loaded("Budget")
        ' GW_SELECT stands for the user's pick in the GroupWise open dialog: a number opens that
        ' document, "2 view" opens 2 read-only, and "appselect" hands over to Excel's dialog.
        Environment.SetEnvironmentVariable("GW_SELECT", "1")
        host.Load()
        host.App.ClickControl("FileOpen")
        Return host
    End Function

    <Fact>
    Public Sub StartupOpensThePendingDocumentAndBindsTheHotKeys()
        Dim host As AddInHost = Loaded("Budget")
        Environment.SetEnvironmentVariable("GW_PENDING_DOC", "1")
        host.Load()
        ' Captions have the form "<number>: <title> (version <n>)".
        Assert.Equal("1: Budget (version 1)", host.App.ActiveWorkbook.Windows(1).Caption)
        Assert.Equal(AddInHost.Id(1), GetDocumentId(host.App.ActiveWorkbook))
        Assert.Equal("CallGWIntOpen", host.App.KeyBindings("^o"))
        Assert.Equal("CallGWIntExit", host.App.KeyBindings("%{F4}"))
        ' Only the open and exit keys are bound, not save.
        Assert.False(host.App.KeyBindings.ContainsKey("^s"))
    End Sub

    <Fact>
    Public Sub OpenOpensTheSelectedDocumentOrExcelsDialog()
        Dim host As AddInHost = Loaded("Budget", "Plan")
        host.Load()
        ' With GW_SELECT unset, nothing opens. ShownDialogs later holds only the one dialog from
        ' appselect, so this click showed no dialog of Excel's either.
        host.App.ClickControl("FileOpen")
        Assert.Equal(0, host.App.Workbooks.Count)

        Environment.SetEnvironmentVariable("GW_SELECT", "1")
        host.App.ClickControl("FileOpen")
        Assert.False(host.App.ActiveWorkbook.ReadOnly)
        Environment.SetEnvironmentVariable("GW_SELECT", "2 view")
        ' The Open hot key returns True when the add-in handled it. With integration off,
        ' WithIntegrationOffEveryCommandIsExcelsOwn expects False.
        Assert.True(host.Connect.GWKeyOpen())
        Assert.True(host.App.ActiveWorkbook.ReadOnly)
        Assert.Equal("2: Plan (version 1)", host.App.ActiveWorkbook.Windows(1).Caption)
        Assert.Equal(2, host.App.Workbooks.Count)

        Environment.SetEnvironmentVariable("GW_SELECT", "appselect")
        host.App.ClickControl("FileOpen")
        Assert.Equal({Excel.XlBuiltInDialog.xlDialogOpen}, host.App.ShownDialogs.ToArray())

        ' A stored file that doesn't carry its id opens clean, though its changes were once dropped.
        host.AddDocument(3, "Notes")
        ' The first line, which the stub reads as Category, no longer holds the id. The edit is
        ' then dropped at close, and on reopening the document must not be marked dirty.
        File.WriteAllText(Path.Combine(host.Store, "3.xlsx"), "Reports" & vbLf)
        Environment.SetEnvironmentVariable("GW_SELECT", "3")
        host.App.ClickControl("FileOpen")
        host.App.EditCell("A1", "x")
        host.Answer("No")
        host.App.ClickControl("FileClose")
        host.App.ClickControl("FileOpen")
        Assert.False(GetIsDirty(AddInHost.Id(3)))
    End Sub

    <Fact>
    Public Sub SaveStoresANewVersionOrANewDocument()
        Dim host As AddInHost = BudgetOpened()
        host.AddDocument(2, "Plan")
        host.App.EditCell("B2", "7")
        ' EditCell raises SheetChange, and the document is then marked dirty under its id.
        Assert.True(GetIsDirty(AddInHost.Id(1)))
        host.App.ClickControl("FileSave")
        Assert.False(GetIsDirty(AddInHost.Id(1)))
        ' A save of document 1 writes its next version as 1.v2.xlsx, next to 1.xlsx.
        Assert.Contains("B2" & vbTab & "7", File.ReadAllText(Path.Combine(host.Store, "1.v2.xlsx")))

        Environment.SetEnvironmentVariable("GW_SAVEAS_TITLE", "Fresh")
        host.App.Workbooks.Add()
        ' A workbook with no id is filed as a new document under GW_SAVEAS_TITLE, in the store
        ' folder, as version 0.
        host.App.ClickControl("FileSave")
        Dim fresh As String = GetDocumentId(host.App.ActiveWorkbook)
        Assert.NotEqual("", fresh)
        Assert.Equal(host.Store, host.App.ActiveWorkbook.Path)
        Assert.EndsWith(": Fresh (version 0)", host.App.ActiveWorkbook.Windows(1).Caption)

        ' A document opened to view is filed as a new document and is not left in use.
        Environment.SetEnvironmentVariable("GW_SELECT", "2 view")
        host.App.ClickControl("FileOpen")
        host.App.ClickControl("FileSave")
        ' Saving the view-only document 2 files it anew as Fresh again. Opening 2 for editing then
        ' succeeds with id 2, which shows the view did not hold it.
        Assert.EndsWith(": Fresh (version 0)", host.App.ActiveWorkbook.Windows(1).Caption)
        Environment.SetEnvironmentVariable("GW_SELECT", "2")
        host.App.ClickControl("FileOpen")
        Assert.Equal(AddInHost.Id(2), GetDocumentId(host.App.ActiveWorkbook))

        ' A save the store refuses keeps the workbook's id and its unsaved mark.
        host.App.EditCell("A1", "5")
        ' Without 2.info, the store refuses the save.
        File.Delete(Path.Combine(host.Store, "2.info"))
        host.App.ClickControl("FileSave")
        Assert.Equal(AddInHost.Id(2), GetDocumentId(host.App.ActiveWorkbook))
        Assert.True(GetIsDirty(AddInHost.Id(2)))
    End Sub

    <Fact>
    Public Sub ClosePromptsForUnsavedChangesAndClosesTheDocument()
        Dim host As AddInHost = BudgetOpened()
        host.App.EditCell("C3", "x")
        ' Cancel at the unsaved-changes prompt leaves the workbook open.
        host.Answer("Cancel")
        host.App.ClickControl("FileClose")
        Assert.Equal(1, host.App.Workbooks.Count)

        host.Answer("No")
        host.App.ClickControl("FileClose")
        Assert.Equal(0, host.App.Workbooks.Count)
        ' No closes without saving: the lock file is gone and 1.xlsx lacks the edit.
        Assert.False(File.Exists(Path.Combine(host.Store, "1.lock")))
        Assert.DoesNotContain("C3", File.ReadAllText(Path.Combine(host.Store, "1.xlsx")))

        host.App.ClickControl("FileOpen")
        host.App.EditCell("C3", "y")
        host.Answer("Yes")
        host.App.ClickControl("FileClose")
        Assert.Equal(0, host.App.Workbooks.Count)
        ' Yes saves before closing, and 1.xlsx then holds the edit.
        Assert.Contains("C3" & vbTab & "y", File.ReadAllText(Path.Combine(host.Store, "1.xlsx")))

        ' A save that fails keeps the workbook open with its changes.
        host.App.ClickControl("FileOpen")
        host.App.EditCell("C3", "z")
        Directory.Delete(host.Store, True)
        ' With the store deleted, the save after Yes fails. OK answers the error box that follows,
        ' and the workbook stays open.
        host.Answer("Yes", "OK")
        host.App.ClickControl("FileClose")
        Assert.Equal(1, host.App.Workbooks.Count)
        Assert.Equal("z", host.App.ActiveWorkbook.Cells("C3"))
    End Sub

    <Fact>
    Public Sub ExitClosesEveryWorkbookAndQuitsUnlessCancelled()
        Dim host As AddInHost = Loaded("Budget", "Plan")
        host.Load()
        For Each number As String In {"1", "2"}
            Environment.SetEnvironmentVariable("GW_SELECT", number)
            host.App.ClickControl("FileOpen")
        Next
        host.App.EditCell("A1", "changed")
        ' Two workbooks are open. Cancel on the prompt for the edited one stops the exit after one
        ' workbook has closed, and Excel does not quit.
        host.Answer("Cancel")
        Assert.True(host.Connect.GWKeyExit())
        Assert.False(host.App.HasQuit)
        Assert.Equal(1, host.App.Workbooks.Count)

        host.Answer("No")
        ' FileExit with No closes the rest unsaved and quits.
        host.App.ClickControl("FileExit")
        Assert.True(host.App.HasQuit)
        Assert.Equal(0, host.App.Workbooks.Count)
    End Sub

    <Fact>
    Public Sub ExcelsOwnSaveAndCloseGoThroughTheAddIn()
        Dim host As AddInHost = BudgetOpened()
        host.App.EditCell("D4", "9")
        ' The workbook's own Save raises WorkbookBeforeSave, and the add-in stores version 2.
        host.App.ActiveWorkbook.Save()
        Assert.True(File.Exists(Path.Combine(host.Store, "1.v2.xlsx")))
        Assert.False(GetIsDirty(AddInHost.Id(1)))
        host.App.ActiveWorkbook.Close()
        Assert.Equal(0, host.App.Workbooks.Count)
        Assert.False(File.Exists(Path.Combine(host.Store, "1.lock")))

        ' With no workbook to read, no id is found, not the one read last.
        host.Answer("OK")
        Assert.Equal("", GetDocumentId(Nothing))
    End Sub

    <Fact>
    Public Sub WithIntegrationOffEveryCommandIsExcelsOwn()
        Dim host As AddInHost = Loaded("Budget")
        Environment.SetEnvironmentVariable("GW_INTEGRATION", "OFF")
        Environment.SetEnvironmentVariable("GW_SELECT", "1")
        host.Load()
        ' With GW_INTEGRATION OFF, the Open hot key returns False, and both clicks fall through to
        ' Excel's dialogs, recorded in order.
        Assert.False(host.Connect.GWKeyOpen())
        host.App.ClickControl("FileOpen")
        host.App.ClickControl("FileSaveAsExcelXlsb")
        Assert.Equal({Excel.XlBuiltInDialog.xlDialogOpen, Excel.XlBuiltInDialog.xlDialogSaveAs}, host.App.ShownDialogs.ToArray())
        ' A store file opened directly through Workbooks.Open is saved back in place by FileSave.
        host.App.Workbooks.Open(Path.Combine(host.Store, "1.xlsx"))
        host.App.EditCell("A1", "2")
        host.App.ClickControl("FileSave")
        Assert.Contains("A1" & vbTab & "2", File.ReadAllText(Path.Combine(host.Store, "1.xlsx")))
        host.App.ClickControl("FileExit")
        Assert.True(host.App.HasQuit)
    End Sub

End Class
