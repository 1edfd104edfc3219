' Opens a workbook chosen from the document store when integration is on; otherwise it shows
' Excel's own Open dialog. GWSelectDoc2 returns a document id and an access-mode string, and
' GWOpenDoc turns them into a local file path that Excel opens. The store's title text becomes the
' window caption. The id is then recorded with SetDocumentId so later saves and closes can address
' the same document.
Imports Microsoft.Office.Interop

Module Open_Macro
    Private ret As Integer = ZERO
    ''' <summary>
    ''' Module-level fields that keep their values from the previous call; each one is overwritten
    ''' before it is read in OpenMacro.
    ''' </summary>
    Private DocId As String = ChrW(&H0)
    Private FlagStr As String = ChrW(&H0)
    Private TheName As String = ChrW(&H0)
    Private DocInfoStr As String = ChrW(&H0)
    Private TheFlag As UInt32 = 0

    Public Sub OpenMacro()
        Try
            If IntState = "ON" Then
                Dim DocIdA(255) As Byte
                Dim FlagStrA(255) As Byte
                'call GW_SELECT_DOC
                ret = GWSelectDoc2(DocIdA, FlagStrA)
                DocId = ByteToStrArray(DocIdA)
                FlagStr = ByteToStrArray(FlagStrA)
                Select Case ret
                    Case GW_OK 'operation completed successfully
                        ' Any other flag string, including an empty one, opens the document with
                        ' GW_NONE (0).
                        If FlagStr = "GW_MODIFYMODE" Then
                            TheFlag = GW_MODIFYMODE
                        ElseIf FlagStr = "GW_VIEWMODE" Then
                            TheFlag = GW_VIEWMODE
                        Else
                            TheFlag = GW_NONE
                        End If
                        Dim TheNameA(255) As Byte
                        ret = GWOpenDoc(TheFlag, StrToByteArray(DocId), TheNameA)
                        TheName = ByteToStrArray(TheNameA)
                        If ret = GW_OK Then
                            ExcelAppObj.Workbooks.Open(TheName)
                            'Change caption on top of excel
                            'Grab the caption from groupwise.
                            Dim DocInfoStrA(255) As Byte
                            ret = GWGetDocInfo(StrToByteArray(DocId), GW_TITLETEXT, DocInfoStrA, 255)
                            DocInfoStr = ByteToStrArray(DocInfoStrA)
                            ' Only a successful title lookup sets the caption and clears the dirty
                            ' flag. The document id is stored whether or not the lookup succeeded.
                            If ret = GW_OK Then
                                ExcelAppObj.ActiveWorkbook.Windows(1).Caption = DocInfoStr
                                'Set IsDirty to False
                                SetIsDirty(DocId, False)
                            End If
                            If GetDocumentId(ExcelAppObj.ActiveWorkbook) <> DocId Then
                                SetDocumentId(ExcelAppObj.ActiveWorkbook, DocId)
                            End If
                        End If
                    Case GW_E_APPSELECT
                        ' GW_E_APPSELECT hands the choice back to Excel's Open dialog.
                        ExcelAppObj.Application.Dialogs(Excel.XlBuiltInDialog.xlDialogOpen).Show()
                    Case GW_E_CANCEL  'canceled by user
                    ' Failure codes and cancellation end the macro without a message.
                    Case GW_E_FAIL, GW_E_NODMS, GW_E_VERSION
                    Case Else
                        'Unknown return value.
                End Select
            Else
                ExcelAppObj.Application.Dialogs(Excel.XlBuiltInDialog.xlDialogOpen).Show()
            End If
        Catch ex As Exception
            MessageBox.Show("OpenMacro fails with exception code: " + ex.Message)
        End Try
    End Sub
End Module
