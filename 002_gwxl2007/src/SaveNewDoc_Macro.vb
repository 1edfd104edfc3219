' Creates a store-backed copy of a workbook through four store calls in a fixed order: a new
' document id, a save-as id built from it, a file path opened in modify mode for that id, and then
' the title text. Each call returns its output in a 256-byte buffer that ByteToStrArray turns into
' a string. Each later call uses the string the previous call produced.
Imports Microsoft.VisualBasic
Imports System
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Excel
Imports System.Windows.Forms





Module SaveNewDoc_Macro
    ''' <summary>
    ''' DocId, NewDocId, DocLocation and DocInfoStr live at module level and keep the last call's
    ''' values; each step overwrites them before they are read.
    ''' </summary>
    Dim DocId As String = ControlChars.NullChar

    Dim NewDocId As String = ControlChars.NullChar

    Dim DocLocation As String = ControlChars.NullChar

    Dim DocInfoStr As String = ControlChars.NullChar
    Dim ret As Integer = 0

    ''' <summary>
    ''' Creates a document in the store for Wb, saves the workbook at the path the store returns
    ''' and tags the workbook with the new id. GW_E_APPSELECT from either store call falls back
    ''' to Excel's own Save As dialog; any other nonzero code ends without a message.
    ''' </summary>
    Public Sub SaveNewDoc(ByVal Wb As Microsoft.Office.Interop.Excel.Workbook)
        Try

            If IsNothing(Wb) Then

                Wb = ExcelAppObj.ActiveWorkbook

            End If

            Dim DocIdBuffer(255) As Byte
            ret = GWNewDoc(DocIdBuffer, GW_SILENT, StrToByteArray("MS Excel2007"))

            DocId = ByteToStrArray(DocIdBuffer)

            If (ret = GW_OK) Then

                Dim NewDocIdBuffer(255) As Byte
                ret = GWSaveAs(StrToByteArray(DocId), NewDocIdBuffer, StrToByteArray("MS Excel2007"))

                NewDocId = ByteToStrArray(NewDocIdBuffer)

                Select Case ret

                    Case GW_OK

                        Dim DocBuffer(255) As Byte
                        ret = GWOpenDoc(GW_MODIFYMODE, StrToByteArray(NewDocId), DocBuffer)
                        DocLocation = ByteToStrArray(DocBuffer)

                        If ret <> GW_OK Then

                            Exit Sub

                        End If

                        ' The file already at DocLocation is deleted first, so SaveAs writes the
                        ' workbook to a path where no file exists.
                        Kill(DocLocation)
                        Wb.SaveAs(DocLocation)

                        ' The id is stored on the workbook first because the dirty flag below is
                        ' keyed by the id read back with GetDocumentId.
                        SetDocumentId(Wb, NewDocId)
                        Dim DocInfoBuffer(255) As Byte
                        ret = GWGetDocInfo(StrToByteArray(NewDocId), GW_TITLETEXT, DocInfoBuffer, 255)
                        DocInfoStr = ByteToStrArray(DocInfoBuffer)
                        If (ret = GW_OK) Then

                            Wb.Windows(1).Caption = DocInfoStr

                        Else

                            Wb.Windows(1).Caption = ""

                        End If
                        SetIsDirty(GetDocumentId(Wb), False)

                        Exit Sub


                    Case GW_E_APPSELECT

                        ' IsExcelDefaultSave is set while Excel's own Save As dialog is open and
                        ' is reset once Show returns.
                        IsExcelDefaultSave = True
                        ExcelAppObj.Application.Dialogs(XlBuiltInDialog.xlDialogSaveAs).Show()
                        IsExcelDefaultSave = False
                        Exit Sub

                    Case Else

                        Exit Sub

                End Select
            ElseIf ret = GW_E_APPSELECT Then

                IsExcelDefaultSave = True
                ExcelAppObj.Application.Dialogs(XlBuiltInDialog.xlDialogSaveAs).Show()
                IsExcelDefaultSave = False

            End If

        Catch ex As Exception

            System.Windows.Forms.MessageBox.Show("SaveNewDoc fails with exception code: " + ex.Message)

        End Try

    End Sub

End Module
