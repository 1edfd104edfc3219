Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports System.Threading
Imports System.Windows.Forms
''' <summary>
''' Module-level variables are shared by every call, so values from one close stay until the next
''' call overwrites them.
''' </summary>
Module Close_Macro

    'Functions
    'CloseMacro: The close macro, called from the GWIntClose ribbon command,
    '   only active if GrpWise Integration State is "ON".
    'CloseFunction: Called from CloseMacro and from EventClass.EventClass_WorkbookBeforeClose

    'Variables
    Private DocId As String = Chr(0)
    Private DocInfoStr As String = Chr(0)
    Private DocIsReadOnly As Boolean = False
    Private DocWasSaved As Boolean = False
    Private StoredId As String = Chr(0)
    Private MsgStr As String = Chr(0)
    Private style
    Private ret As Integer = 0
    Private TotalDocsLeft As Integer = 0
    Private TotalDocs As Integer = 0


    'CloseFunction - Called by CloseMacro and EventClass.EventClass_WorkbookBeforeClose
    '   parameters: pass thru of ByVal bFromEvent; Wb 
    Public Function CloseFunction(ByVal bFromEvent As Boolean, ByVal bIsDirty As Boolean, ByVal Wb As Excel.Workbook) As Boolean
        ' Returns True when the user picks Cancel or an exception stops it, so the caller can stop
        ' the close; every other path returns False.
        Try

            If IntState = "ON" Then
                'Jira: gwxlnet_163
                'At startup, an event could occur when the (invisible) document cannot be identified
                'by the Excel.Application, and there is no GrpWise Id, no integration can be done (no doc to file in GW).
                If IsNothing(Wb) Then Wb = ExcelAppObj.ActiveWorkbook
                ' Prompting and filing happen only when the active window is window 1 of its
                ' workbook; otherwise the code goes straight to the close.
                If ExcelAppObj.Application.ActiveWindow.WindowNumber = 1 Then
                    'Get the ReadOnly state of this Excel.Workbook
                    DocIsReadOnly = Wb.ReadOnly
                    'Get the documentId stored in Workbook.BuiltinDocumentProperties("Category").
                    StoredId = GetDocumentId(Wb)
                    If StoredId <> "" Then
                        'The document was opened or filed by GrpWise, get back the final section of the stored documentId 
                        'since the ID is used by other methods containing it in full format.
                        DocId = StoredId
                        DocWasSaved = Wb.Saved
                        If DocWasSaved = False Then
                            'DocInfo call gets all the field and text stored with the GrpWise document. The call
                            'to gwdocinfo expects DocId and a buffer to store the requested string in
                            Dim ByteDocInfoStr(255) As Byte
                            ' The buffer has 256 elements (0 to 255) and 255 is passed as its
                            ' size.
                            ret = GWGetDocInfo(StrToByteArray(DocId), GW_NAME, ByteDocInfoStr, 255)
                            DocInfoStr = ByteToStrArray(ByteDocInfoStr)
                            ' If the lookup fails or returns nothing, the stored id itself is
                            ' shown in the prompt.
                            If ret <> GW_OK Or DocInfoStr = "" Then
                                DocInfoStr = DocId
                            End If
                            MsgStr = ClosePromptStr & DocInfoStr & "'?"
                            style = vbYesNoCancel + vbQuestion + vbDefaultButton1
                            ret = MsgBox(MsgStr, style, "Microsoft Excel")
                            'check the ret value from promtToSave
                            Select Case ret
                                Case vbYes 'save it
                                    ' A read-only document cannot be saved in place, so Yes files
                                    ' it as a new document.
                                    If DocIsReadOnly Then
                                        ' UIRibbonEventPersist stops the save events from clearing
                                        ' UIRibbonEvent, so the close events that follow still
                                        ' skip integration.
                                        UIRibbonEventPersist = True
                                        SaveNewDoc(Wb)
                                        UIRibbonEventPersist = False
                                    Else
                                        UIRibbonEventPersist = True
                                        Wb.Save()
                                        UIRibbonEventPersist = False
                                    End If
                                Case vbNo
                                Case vbCancel 'Exit the method
                                    'Save was cancelled.
                                    CloseFunction = True
                                    Exit Function
                                Case Else
                                    'No result case
                            End Select
                        End If

                        ' Unless the user cancelled, the document is closed in the document system
                        ' and its stored id cleared; Saved = True keeps Excel from treating the
                        ' workbook as changed afterwards.
                        ret = GWCloseDoc(StrToByteArray(StoredId), 0, 0)
                        SetDocumentId(Wb, "")
                        Wb.Saved = True
                        bIsDirty = False
                    Else
                        ' Without a stored id, a never-saved or read-only workbook is filed as a
                        ' new document with no prompt; only a saved, writable file gets the save
                        ' prompt.
                        If (Wb.Path = "" Or DocIsReadOnly = True) Then
                            'This is not a GrpWise doc: must calll SaveNewDoc
                            UIRibbonEventPersist = True
                            SaveNewDoc(Wb)
                            UIRibbonEventPersist = False
                        Else
                            If Not Wb.Saved Then
                                'Unsaved changes; prompt the user.
                                MsgStr = ClosePromptStr & Wb.Name & "'?"
                                style = vbYesNoCancel + vbQuestion + vbDefaultButton1
                                ret = MsgBox(MsgStr, style, "Microsoft Excel")
                                'check the ret value from promtToSave
                                Select Case ret
                                    Case vbYes 'save it
                                        UIRibbonEventPersist = True
                                        Wb.Save()
                                        UIRibbonEventPersist = False
                                        DocWasSaved = True
                                        Wb.Saved = True
                                    Case vbNo
                                    Case vbCancel 'Exit the method
                                        'Save was cancelled.
                                        CloseFunction = True
                                        Exit Function
                                    Case Else
                                        'No result case
                                End Select
                            End If
                        End If
                    End If
                End If
            End If
            'Close the Excel document when not called from an event.
            If Not bFromEvent Then
                'Set culture info English before calling Wb.Close
                If Thread.CurrentThread.CurrentCulture IsNot CultureInfo_English Then
                    Thread.CurrentThread.CurrentCulture = CultureInfo_English
                End If
                ' Changes are discarded here because any save the user asked for has already
                ' happened.
                Wb.Close(False)
            End If
            CloseFunction = False
        Catch ex As Exception
            MessageBox.Show("CloseFunction fails with exception code: " + ex.Message)
            CloseFunction = True
        End Try
    End Function
    
    Sub CloseMacro()
        Try
            ' Comparing the workbook count before and after tells whether CloseFunction closed the
            ' workbook. Example: 3 open before and 2 after means nothing more is done; still 3 and
            ' not cancelled means the active workbook is closed without saving.
            TotalDocs = ExcelAppObj.Workbooks.Count
            CancelDone = CloseFunction(False, False, ExcelAppObj.ActiveWorkbook)
            TotalDocsLeft = ExcelAppObj.Workbooks.Count
            If CancelDone = False And TotalDocs = TotalDocsLeft Then ExcelAppObj.ActiveWorkbook.Close(False)
        Catch ex As Exception
            MessageBox.Show("CloseMacro fails with exception code: " + ex.Message)
        End Try
    End Sub

End Module
