Imports Microsoft.Office.Interop

Module SaveAs_Macro
    ''' <summary>
    ''' Each string starts as one NUL character, not as an empty string.
    ''' </summary>
    Private DocId As String = ChrW(&H0)
    Private NewDocId As String = ChrW(&H0)
    Private DocLocation As String = ChrW(&H0)
    Private DocInfoStr As String = ChrW(&H0)
    Private StoredId As String = ChrW(&H0)
    Private ret As Integer = 0

    ''' <summary>
    ''' Files the active workbook as a new document, in the format FileFormat names (0 keeps the
    ''' workbook's own), and makes the workbook that document.
    ''' </summary>
    Public Sub SaveAsMacro(ByVal FileFormat As Integer)
        Try
            If IntState = "ON" Then
                Dim Wb As Excel.Workbook = ExcelAppObj.ActiveWorkbook
                ' A workbook without a stored id is filed from nothing.
                StoredId = GetDocumentId(Wb)
                DocId = StoredId
                Dim FileExt As String = IntToStrExcelFileFormat(FileFormat)
                Dim NewDocIdA(255) As Byte
                If FileExt Is Nothing Then
                    ret = GWSaveAs(StrToByteArray(DocId), NewDocIdA, StrToByteArray("MS Excel2007"))
                Else
                    ret = GWSaveAsExt(StrToByteArray(DocId), NewDocIdA, StrToByteArray("MS Excel2007"), StrToByteArray(FileExt))
                End If
                NewDocId = ByteToStrArray(NewDocIdA)
                Select Case ret
                    Case GW_OK
                        Dim DocLocationA(255) As Byte
                        ret = GWOpenDoc(GW_MODIFYMODE, StrToByteArray(NewDocId), DocLocationA)
                        DocLocation = ByteToStrArray(DocLocationA)
                        If ret <> GW_OK Then
                            Exit Sub
                        End If
                        ' The store hands over an empty file; the workbook is saved in its place.
                        Kill(DocLocation)
                        If FileExt Is Nothing Then
                            Wb.SaveAs(DocLocation)
                        Else
                            Wb.SaveAs(DocLocation, FileFormat)
                        End If
                        SetDocumentId(Wb, NewDocId)
                        ' The document the workbook was, if any, is closed in the store.
                        If StoredId <> "" Then
                            ret = GWCloseDoc(StrToByteArray(StoredId), 0, 0)
                        End If
                        Dim DocInfoStrA(255) As Byte
                        ret = GWGetDocInfo(StrToByteArray(NewDocId), GW_TITLETEXT, DocInfoStrA, 255)
                        DocInfoStr = ByteToStrArray(DocInfoStrA)
                        If ret = GW_OK Then
                            Wb.Windows(1).Caption = DocInfoStr
                        End If
                        SetIsDirty(NewDocId, False)
                    Case GW_E_APPSELECT
                        ' The store leaves the choice to Excel, so Excel's own Save As runs.
                        IsExcelDefaultSave = True
                        ExcelAppObj.Application.Dialogs(Excel.XlBuiltInDialog.xlDialogSaveAs).Show()
                        IsExcelDefaultSave = False
                    Case GW_E_CANCEL  'canceled by user
                    Case Else
                        'Unknown return value.
                End Select
            Else
                ExcelAppObj.Application.Dialogs(Excel.XlBuiltInDialog.xlDialogSaveAs).Show()
            End If
        Catch ex As Exception
            MessageBox.Show("SaveAsMacro fails with exception code: " + ex.Message)
        End Try
    End Sub
End Module
