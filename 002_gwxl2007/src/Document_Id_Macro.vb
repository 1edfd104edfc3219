Option Strict Off
Option Explicit On

Imports Microsoft.Office.Interop
Imports System.Windows.Forms
Module Document_Id_Macro

    'Functions
    'GetDocumentId - Called from CloseFunction and from the EventClass event handlers
    'SetDocumentId - Called from CloseFunction and when filing docs

    'Variables
    Dim TheDocId As String = Chr(0)
    Dim found As Boolean

    'GetDocumentId
    '   parameter is an Excel.Workbook (the active workbook when Nothing)
    '   returns the "Category" document property when it holds a GrpWise id, otherwise ""

    Function GetDocumentId(ByVal Wb As Excel.Workbook) As String
        Try
            'Jira: gwxlnet_163
            'At startup, an event could occur when the (invisible) document cannot be identified
            'by the Excel.Application, and there is no GrpWise Id, no integration can be done (no doc to file in GW).
            If IsNothing(Wb) Then Wb = ExcelAppObj.ActiveWorkbook
            ' The id lives in the built-in Category property, so it travels with the saved file.
            TheDocId = Wb.BuiltinDocumentProperties("Category").Value
            ' InStr returns 0 when the marker is absent, so any Category text without it counts as
            ' no id.
            If InStr(TheDocId, "::ODMA\GRPWISE") <= 0 Then TheDocId = ""
        Catch ex As Exception
            MessageBox.Show("GetDocumentId fails with exception code: " + ex.Message)
            TheDocId = ""
        End Try
        GetDocumentId = TheDocId
    End Function

    'SetDocumentId stores the document id in the "Category" document property.
    '   parameters are an Excel.Workbook (the active workbook when Nothing) and the NewDocId to store.

    Sub SetDocumentId(ByVal Wb As Excel.Workbook, ByVal NewDocId As String)
        Try
            'Jira: gwxlnet_163
            'At startup, an event could occur when the (invisible) document cannot be identified
            'by the Excel.Application, and there is no GrpWise Id, no integration can be done (no doc to file in GW).
            If IsNothing(Wb) Then Wb = ExcelAppObj.ActiveWorkbook
            ' Storing "" makes GetDocumentId treat the workbook as having no stored id.
            Wb.BuiltinDocumentProperties("Category").Value = NewDocId
        Catch ex As Exception
            MessageBox.Show("SetDocumentId fails with exception code: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' DocumentsOpen and IsDirty are parallel arrays indexed 1 to nDocumentsOpen. An empty or
    ''' unlisted id reads as not dirty; with duplicate ids the last match wins.
    ''' </summary>
    Function GetIsDirty(ByVal ThisDocId As String) As Boolean
        Try
            found = False
            If ThisDocId <> "" Then
                For i As Integer = 1 To nDocumentsOpen
                    If ThisDocId = DocumentsOpen(i) Then
                        GetIsDirty = IsDirty(i)
                        found = True
                    End If
                Next i
            End If
            If found = False Then GetIsDirty = False
        Catch ex As Exception
            MessageBox.Show("GetIsDirty fails with exception code: " + ex.Message)
        End Try
    End Function

    Sub SetIsDirty(ByVal ThisDocId As String, ByVal bValue As Boolean)
        Try
            If ThisDocId <> "" Then
                found = False
                For i As Integer = 1 To nDocumentsOpen
                    If ThisDocId = DocumentsOpen(i) Then
                        IsDirty(i) = bValue
                        found = True
                    End If
                Next i
                ' An entry is added only when marking dirty; clearing an unlisted id does nothing.
                ' Both arrays grow by one slot together so their indexes stay aligned.
                If found = False And bValue = True Then
                    nDocumentsOpen = nDocumentsOpen + 1
                    ReDim Preserve IsDirty(nDocumentsOpen)
                    ReDim Preserve DocumentsOpen(nDocumentsOpen)
                    IsDirty(nDocumentsOpen) = bValue
                    DocumentsOpen(nDocumentsOpen) = ThisDocId
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("SetIsDirty fails with exception code: " + ex.Message)
        End Try
    End Sub

End Module
