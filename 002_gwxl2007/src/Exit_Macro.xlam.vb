' Closes the open workbooks one at a time through CloseFunction, then quits Excel. If any close
' reports a cancellation, the loop stops and Excel stays open.
Imports Microsoft.Office.Interop

Module Exit_Macro
    Private Aborted As Boolean
    Private TotalDocs As Integer = 0
    Private bOldUIRibbonEvent As Boolean

    Public Sub ExitMacro()
        Aborted = False
        TotalDocs = ExcelAppObj.Workbooks.Count

        bOldUIRibbonEvent = UIRibbonEvent
        ' Runs once for each workbook counted at entry, and always acts on Workbooks(1).
        ' UIRibbonEvent is reset to its entry value before each close.
        For i As Integer = TotalDocs To 1 Step -1
            UIRibbonEvent = bOldUIRibbonEvent
            ExcelAppObj.Workbooks(1).Activate()
            CancelDone = CloseFunction(False, GetIsDirty(GetDocumentId(ExcelAppObj.Workbooks(1))), ExcelAppObj.Workbooks(1))
            If CancelDone = True Then
                Aborted = True
                UIRibbonEvent = False
                Exit For
            End If
        Next i

        If Aborted = False Then
            ExcelAppObj.Application.Quit()
        End If
    End Sub
End Module
