Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop
Imports System.Resources
Imports System.IO
Imports System.Threading
Imports System.Windows.Forms

Public Class AppEventClass

#Region "Event Class Member Variables"

    ''' <summary>
    ''' WithEvents on the Excel application routes its SheetChange, WorkbookBeforeClose and
    ''' WorkbookBeforeSave events to the handlers below.
    ''' </summary>
    Public WithEvents EventClass As Microsoft.Office.Interop.Excel.Application

    'Declare a module-level member variable.
    Private ret As Integer = 0
    'Reused variables
    Private DocIsReadOnly As Boolean

#End Region

#Region "Event Class Constructors"

    Public Sub New()
        MyBase.New()
        'Set up the Event Class
        Try
            EventClass = ExcelAppObj
            EventClass.EnableEvents = True
            ' Excel shows no alerts of its own, including save prompts on close, so the add-in's
            ' prompts are the user's only chance to save.
            EventClass.DisplayAlerts = False
        Catch ex As Exception
            MessageBox.Show("EventClass_New fails with exception code: " + ex.Message)
        End Try
    End Sub

#End Region

#Region "Excel Event Handlers"

    Private Sub EventClass_SheetChange(ByVal Sh As Object, ByVal Target As Microsoft.Office.Interop.Excel.Range) Handles EventClass.SheetChange
        Try
            System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_English
            ' The active workbook is taken as the changed one; a workbook without a stored id is
            ' ignored by SetIsDirty.
            SetIsDirty(GetDocumentId(ExcelAppObj.ActiveWorkbook), True)
            System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_Backup
        Catch ex As Exception
            MessageBox.Show("EventClass_SheetChange fails with exception code: " + ex.Message)
        End Try
    End Sub

    Private Sub EventClass_WorkbookBeforeClose(ByVal Wb As Excel.Workbook, ByRef CancelDefault As Boolean) Handles EventClass.WorkbookBeforeClose
        Try
            System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_English
            ' A close started by the add-in arrives with UIRibbonEvent already True and is passed
            ' through without integration.
            If Not UIRibbonEvent Then
                'Set UIRibbonEvent = true to prevent reentrancy
                UIRibbonEvent = True
                ' bFromEvent True makes CloseFunction leave the actual close to Excel;
                ' CancelDefault is set only when the user cancelled.
                If GetDocumentId(Wb) <> "" Then
                    'This is a previously saved GrpWise document; document is filed in GrpWise.
                    'Is the document being saved to the same location?
                    If CloseFunction(True, GetIsDirty(GetDocumentId(Wb)), Wb) Then
                        'In the case that a Save dialogue box is canceled.
                        CancelDefault = True
                    End If
                Else
                    'No GrpWise DocumentID was found. Check for unsaved changes then save to Gw prompting for location.
                    If Wb.Saved = False Then
                        'This is not a GrpWise doc: must call SaveNewDocument
                        If Wb.Path = "" Then
                            'This Excel.Workbook is unsaved. It is identified by the Excel.Application as requiring a Save button
                            'rather than a SaveAs button but it it not recognized as a unique Excel.Workbook.
                            SaveNewDoc(Wb)
                        Else
                            'In either case, both are documents are opened as ReadOnly.
                            DocIsReadOnly = Wb.ReadOnly
                            ' A read-only file cannot be saved in place, so it is filed as a new
                            ' document.
                            If DocIsReadOnly = True Then
                                'This is not a GrpWise doc: must call SaveNewDocument
                                SaveNewDoc(Wb)
                            End If
                        End If
                        ' SaveNewDoc may have stored an id, in which case the document is closed
                        ' in the document system.
                        If GetDocumentId(Wb) <> "" Then
                            'Normal close
                            ret = GWCloseDoc(StrToByteArray(GetDocumentId(Wb)), 0, 0)
                        Else
                            'ID was not retrieved so, is this still a GrpWise Document?
                            If Thread.CurrentThread.CurrentCulture IsNot CultureInfo_English Then
                                Thread.CurrentThread.CurrentCulture = CultureInfo_English
                            End If
                            ' A workbook that has a path but no stored id goes through
                            ' CloseFunction, which prompts for unsaved changes.
                            If Wb.Path <> "" Then
                                'Yes, this is a GrpWise Document because the path exists.
                                If CloseFunction(True, GetIsDirty(GetDocumentId(Wb)), Wb) Then
                                    CancelDefault = True
                                End If
                            End If
                        End If
                    End If
                End If
                'Reset the UIRibbonEvent flag
                UIRibbonEvent = False
            Else
                ' Inside an add-in operation, the flag is cleared here only when
                ' UIRibbonEventPersist is False; otherwise the operation that set it clears it.
                If UIRibbonEventPersist = False Then
                    UIRibbonEvent = False
                End If
            End If
            System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_Backup
        Catch ex As Exception
            MessageBox.Show("EventClass_WorkbookBeforeClose fails with exception code: " + ex.Message)
        End Try
    End Sub

    Private Sub EventClass_WorkbookBeforeSave(ByVal Wb As Excel.Workbook, ByVal IsSaveAsUI As Boolean, ByRef CancelDefault As Boolean) Handles EventClass.WorkbookBeforeSave
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_English
        If Not UIRibbonEvent Then
            'Set UIRibbonEvent = True to inhibit event reentrancy
            UIRibbonEvent = True
            ' When IsExcelDefaultSave is set, Excel's own save runs untouched.
            If Not IsExcelDefaultSave Then
                ' Both branches stand in for Excel's save, so CancelDefault must stay True below
                ' or Excel's save would run as well.
                If IsSaveAsUI Then
                    'Excel does its own FileSaveAs processing, which is like a normal end user SaveAs experience,
                    'unlike any other GrpWise application. To get the full GrpWise experience, Excel's SaveAs process is overridden
                    'with the GrpWise SaveAs experience, which substitutes the GrpWise document management system's
                    'save dialog for sharing documents, folders and locations with other users as well as associating
                    'security and metadata, which can be used later to search for the document.
                    SaveAsMacro(0)
                Else
                    'Excel does its own default Save processing, which acts like a Save as for a new document and then,
                    'for documents that have been saved originally by the GrpWise document management system, saves those documents.
                    'To enhance its native capability the default for Excel saves has been replaced by
                    'calls to the GrpWise end user Save GrpWise mechanism.
                    SaveMacro()
                End If
                'In either case, cancel the default processing
                CancelDefault = True
            End If
        Else
            'If UIRibbonEventPersist is True, then UIRibbonEvent will be set False later in the stack after other events return 
            'the Workbook BeforeClose event. Failure to do so, Errors occur. 
            'When UIRibbonEventPersist=False, all other events are permitted to run. Bad things happen when events "run over"
            'one another.
            'UIRibbonEvent, when True inhibits the event from running and turns it back to False. This is a basic way to
            'manage events.
            If UIRibbonEventPersist = False Then
                'Reset the UIRibbonEvent flag only if False, otherwise, the wait for the subsequent Workbook BeforeClose event
                'will cause a reentrancy, the reentrancy cause changes the stack order of operations resulting in filing problems in GrpWise.
                UIRibbonEvent = False
            End If
        End If
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_Backup
    End Sub

#End Region

End Class
