Imports System.IO
Imports gwxl2007
Imports Microsoft.Office.Interop
Imports Xunit

Public Class SaveAsTests

    <Fact>
    Public Sub EachSaveAsControlFilesANewDocumentInItsFormat()
        Dim host As New AddInHost()
        host.AddDocument(1, "Budget")
        Environment.SetEnvironmentVariable("GW_SELECT", "1")
        Environment.SetEnvironmentVariable("GW_SAVEAS_TITLE", "Copy")
        host.Load()
        host.App.ClickControl("FileOpen")
        Dim files As New List(Of String)
        ' Each control files a new document. After the first click files.Count is 1, so the id
        ' expected is Id(2), and so on up to Id(5).
        For Each control As String In {"FileSaveAsExcelXlsx", "FileSaveAsExcelXlsxMacro", "FileSaveAsExcelXlsb", "FileSaveAsExcel97_2003"}
            host.App.ClickControl(control)
            files.Add(host.App.ActiveWorkbook.Name)
            Assert.Equal(AddInHost.Id(files.Count + 1), GetDocumentId(host.App.ActiveWorkbook))
        Next
        Assert.Equal({"2.xlsx", "3.xlsm", "4.xlsb", "5.xls"}, files.ToArray())
        ' 56 is the format the stub writes as .xls.
        Assert.Equal(56, host.App.ActiveWorkbook.FileFormat)
        ' The cell of document 1 is carried into the copy.
        Assert.Contains("A1" & vbTab & "1", File.ReadAllText(Path.Combine(host.Store, "5.xls")))
        ' The document the first Save As replaced is no longer in use, so it opens again.
        host.App.ClickControl("FileOpen")
        Assert.Equal(AddInHost.Id(1), GetDocumentId(host.App.ActiveWorkbook))

        host.App.Workbooks.Add()
        ' A new workbook takes the next number, 6.
        host.App.ClickControl("FileSaveAsExcelXlsb")
        Assert.Equal("6.xlsb", host.App.ActiveWorkbook.Name)
        Assert.Equal("6: Copy (version 0)", host.App.ActiveWorkbook.Windows(1).Caption)
    End Sub

    <Fact>
    Public Sub ExcelsOwnSaveAsGoesThroughTheAddInAndCancelLeavesTheWorkbook()
        Dim host As New AddInHost()
        host.AddDocument(1, "Budget")
        Environment.SetEnvironmentVariable("GW_SELECT", "1")
        host.Load()
        host.App.ClickControl("FileOpen")
        ' With no GW_SAVEAS_TITLE set, the click files nothing: the name, the id and the store
        ' stay as they were.
        host.App.ClickControl("FileSaveAsExcelXlsb")
        Assert.Equal("1.xlsx", host.App.ActiveWorkbook.Name)
        Assert.Equal(AddInHost.Id(1), GetDocumentId(host.App.ActiveWorkbook))
        Assert.False(File.Exists(Path.Combine(host.Store, "2.info")))

        Environment.SetEnvironmentVariable("GW_SAVEAS_TITLE", "Copy")
        ' In the stub, Excel's Save As dialog raises WorkbookBeforeSave with SaveAsUI True, and
        ' the add-in files document 2 under the title Copy.
        host.App.Dialogs(Excel.XlBuiltInDialog.xlDialogSaveAs).Show()
        Assert.Equal("2.xlsx", host.App.ActiveWorkbook.Name)
        Assert.Equal(AddInHost.Id(2), GetDocumentId(host.App.ActiveWorkbook))

        Environment.SetEnvironmentVariable("GW_SAVEAS_TITLE", "appselect")
        host.App.ClickControl("FileSaveAs")
        ' Two dialogs shown in all, and the workbook is still 2.xlsx.
        Assert.Equal(2, host.App.ShownDialogs.Count)
        Assert.Equal("2.xlsx", host.App.ActiveWorkbook.Name)
    End Sub

End Class
