' Saves the active workbook. With integration off, this is a plain Excel save. With it on, a
' workbook with no file path or one opened read-only goes to SaveNewDoc. Any other workbook is
' saved locally, and its store document is then updated through GWSaveDoc if it carries an id.
Imports Microsoft.Office.Interop

Module Save_Macro
    Private DocIsReadOnly As Boolean = False

    Public Sub SaveMacro()
        Try
            If IntState = "ON" Then
                If ExcelAppObj.ActiveWorkbook.Path = "" Then
                    'This means user hasn't saved it.
                    SaveNewDoc_Macro.SaveNewDoc(ExcelAppObj.ActiveWorkbook)
                Else
                    DocIsReadOnly = ExcelAppObj.ActiveWorkbook.ReadOnly
                    If DocIsReadOnly = True Then
                        SaveNewDoc_Macro.SaveNewDoc(ExcelAppObj.ActiveWorkbook)
                    Else
                        Dim NewDocID(255) As Byte
                        Dim DocIdsave As String = GetDocumentId(ExcelAppObj.ActiveWorkbook)
                        ' Excel writes the file before GWSaveDoc is called. An empty id skips the
                        ' store call, so such a workbook is saved locally only.
                        ExcelAppObj.ActiveWorkbook.Save()

                        If DocIdsave <> "" Then
                            ' The workbook's ID becomes whatever GWSaveDoc wrote into NewDocID; a
                            ' refused save leaves the ID and the dirty flag as they were.
                            If GWSaveDoc(StrToByteArray(DocIdsave), NewDocID) = GW_OK Then
                                SetIsDirty(DocIdsave, False)
                                SetDocumentId(ExcelAppObj.ActiveWorkbook, ByteToStrArray(NewDocID))
                            End If
                        End If
                    End If
                End If
            Else
                ExcelAppObj.ActiveWorkbook.Save()
            End If
        Catch ex As Exception
            MessageBox.Show("SaveMacro fails with exception code: " + ex.Message)
        End Try
    End Sub
End Module
