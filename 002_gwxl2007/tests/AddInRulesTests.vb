Imports System.Xml.Linq
Imports gwxl2007
Imports Xunit

Public Class AddInRulesTests

    <Fact>
    Public Sub RibbonNamesOnlyCallbacksOfConnectAndEachSaveAsControlHasAFormat()
        ' The ribbon XML comes from GetCustomUI, the same source LoadRibbon in the Excel stub
        ' parses.
        Dim ui As XElement = XElement.Parse(New Connect().GetCustomUI("Microsoft.Excel.Workbook"))
        Dim callbacks As New List(Of String)
        callbacks.Add(ui.Attribute("onLoad").Value)
        Dim saveAsIds As New List(Of String)
        For Each command As XElement In ui.Descendants()
            If command.Attribute("onAction") IsNot Nothing Then
                callbacks.Add(command.Attribute("onAction").Value)
                If command.Attribute("onAction").Value = "GWIntSaveAs" Then saveAsIds.Add(command.Attribute("idMso").Value)
            End If
        Next
        ' Ten names: the root's onLoad plus nine onAction values. GetMethod(name) finds only
        ' public methods, which is how the stub looks up the callbacks it invokes.
        Assert.Equal(10, callbacks.Count)
        For Each name As String In callbacks
            Assert.NotNull(GetType(Connect).GetMethod(name))
        Next

        ' Five Save As controls map to a file format number and back to an extension, two of them
        ' to .xlsx. A control that is not Excel's, such as FileSaveAsPdf, maps to 0, and 0 maps to
        ' Nothing.
        Assert.Equal(5, saveAsIds.Count)
        Dim extensions As New List(Of String)
        For Each id As String In saveAsIds
            extensions.Add(IntToStrExcelFileFormat(StrToIntExcelFileFormat(id)))
        Next
        Assert.Equal({".xlsx", ".xlsx", ".xlsm", ".xlsb", ".xls"}, extensions.ToArray())
        Assert.Equal(0, StrToIntExcelFileFormat("FileSaveAsPdf"))
        Assert.Null(IntToStrExcelFileFormat(0))
    End Sub

    <Fact>
    Public Sub ByteToStrArrayStopsAtTheFirstZero()
        ' Reading stops at the first zero, so the 67 after it is dropped. The second case
        ' round-trips a non-ASCII character through StrToByteArray.
        Assert.Equal("AB", ByteToStrArray(New Byte() {65, 66, 0, 67}))
        Assert.Equal("é!", ByteToStrArray(StrToByteArray("é!")))
        Assert.Equal("", ByteToStrArray(New Byte(3) {}))
    End Sub

    <Fact>
    Public Sub DirtyFlagsKeepTheirParallelLists()
        ' a is set dirty and then clean, c only clean, and the empty id dirty. Afterwards the
        ' entry at index nDocumentsOpen, the last one, is still b, so neither c nor "" was added
        ' after it.
        SetIsDirty("a::ODMA\GRPWISE", True)
        SetIsDirty("b::ODMA\GRPWISE", True)
        SetIsDirty("c::ODMA\GRPWISE", False)
        SetIsDirty("a::ODMA\GRPWISE", False)
        SetIsDirty("", True)

        Assert.False(GetIsDirty("a::ODMA\GRPWISE"))
        Assert.True(GetIsDirty("b::ODMA\GRPWISE"))
        Assert.False(GetIsDirty("c::ODMA\GRPWISE"))
        Assert.False(GetIsDirty(""))
        Assert.Equal("b::ODMA\GRPWISE", DocumentsOpen(nDocumentsOpen))
    End Sub

End Class
