' Turns the integration on when the add-in starts and prepares Excel for it. Auto_Open runs
' InitializeIntegrations, which first decides the integration state. Only when that state is ON
' does it load localized strings and hot keys, bind the hot keys and open any document the store
' has waiting for Excel. SetLanguageStrings must run first because it fills the hot key strings
' that ResetHotKeys and SetHotKeys pass to OnKey. IntState, the hot key strings and ExcelAppObj
' are shared with the rest of the add-in, and a failure in any step ends in a message box.
Imports Microsoft.VisualBasic
Imports System
Imports Microsoft.Office.Core
Imports Microsoft.Office.Interop.Excel
Imports System.Windows.Forms
Imports System.IO
Imports System.Environment



Module Startup_Macro
    Dim DocId As String = ControlChars.NullChar

    Dim TheName As String = ControlChars.NullChar

    Dim DocInfoStr As String = ControlChars.NullChar

    Dim retval As Long

    ''' <summary>
    ''' Adding alternates across Auto_Open calls. When it is false, set-up runs and Adding becomes
    ''' true if the state is ON. When it is true, the call only sets it back to false, so the next
    ''' call runs set-up again.
    ''' </summary>
    Public Adding As Boolean = False

    Dim IniFileName
    Dim ret As Integer

    Dim ThisBar As CommandBars

    ''' <summary>
    ''' Holds the application event handler, which is created only when the integration state is ON.
    ''' </summary>
    Public WithEvents ModuleClass As AppEventClass

    Public Sub Auto_Open()

        Try
            If Adding = False Then

                InitializeIntegrations()

                If IntState = "ON" Then

                    ModuleClass = New AppEventClass
                    Adding = True
                Else
                    Adding = False


                End If

            Else

                Adding = False
            End If

        Catch ex As Exception

            System.Windows.Forms.MessageBox.Show("Auto_Open fails with exception code: " + ex.Message)

        End Try

    End Sub

    Public Sub InitializeIntegrations()


        Try

            GetIntegrationState()

            If IntState = "ON" Then

                SetLanguageStrings()
                SetHotKeys()
                GetFirstDocument()

            Else

                Adding = False

            End If

        Catch ex As Exception

            System.Windows.Forms.MessageBox.Show("InitializeIntegrations fails with exception code: " + ex.Message)

        End Try

    End Sub
    ''' <summary>
    ''' Clears every hot key first, then rebinds only the two open keys and the exit key to named
    ''' macros; the save, save-as and close keys stay with Excel's default handling.
    ''' </summary>
    Public Sub SetHotKeys()

        Try

            ResetHotKeys()

            ExcelAppObj.Application.OnKey(OpenHotKey1, "CallGWIntOpen")

            ExcelAppObj.Application.OnKey(OpenHotKey2, "CallGWIntOpen")

            ExcelAppObj.Application.OnKey(ExitHotKey, "CallGWIntExit")

        Catch ex As Exception

            System.Windows.Forms.MessageBox.Show("SetHotKeys fails with exception code: " + ex.Message)

        End Try

    End Sub
    Public Sub ResetHotKeys()

        Try
            ' OnKey with no procedure argument restores Excel's normal handling of that key.
            ExcelAppObj.Application.OnKey(OpenHotKey1)
            ExcelAppObj.Application.OnKey(SaveHotKey1)
            ExcelAppObj.Application.OnKey(SaveHotKey2)
            ExcelAppObj.Application.OnKey(OpenHotKey2)
            ExcelAppObj.Application.OnKey(SaveAsHotKey)
            ExcelAppObj.Application.OnKey(CloseHotKey)
            ExcelAppObj.Application.OnKey(ExitHotKey)

        Catch ex As Exception

            System.Windows.Forms.MessageBox.Show("ResetHotKeys fails with exception code: " + ex.Message)

        End Try

    End Sub

    Public Sub GetFirstDocument()

        Try

            ' The open-document count starts again from zero each time set-up runs.
            nDocumentsOpen = 0

            Dim PendingDocBuffer(255) As Byte
            ' Asks the store for a document queued for excel.exe; on any code other than GW_OK
            ' nothing is opened and the method ends without a message.
            ret = GWGetPendingDoc(StrToByteArray("excel.exe"), PendingDocBuffer)

            DocId = ByteToStrArray(PendingDocBuffer)

            If ret = GW_OK Then

                Dim DocBuffer(255) As Byte
                ' Opening in modify mode returns the local file path, which Excel then opens.
                ret = GWOpenDoc(GW_MODIFYMODE, StrToByteArray(DocId), DocBuffer)
                TheName = ByteToStrArray(DocBuffer)

                If ret = GW_OK Then

                    ExcelAppObj.Workbooks.Open(TheName)

                    Dim DocInfoBuffer(255) As Byte

                    ret = GWGetDocInfo(StrToByteArray(DocId), GW_TITLETEXT, DocInfoBuffer, 255)
                    DocInfoStr = ByteToStrArray(DocInfoBuffer)


                    ' The window caption is replaced with the store's title only when the title
                    ' lookup succeeds; otherwise Excel's own caption stays.
                    If ret = GW_OK Then

                        ExcelAppObj.ActiveWorkbook.Windows(1).Caption = DocInfoStr

                    End If

                    ' The workbook is tagged with the store id unless it already carries that same
                    ' id.
                    If GetDocumentId(ExcelAppObj.ActiveWorkbook) <> DocId Then

                        SetDocumentId(ExcelAppObj.ActiveWorkbook, DocId)

                    End If

                    Exit Sub

                End If

            ElseIf ret = GW_E_CANCEL Then

            End If

        Catch ex As Exception

            System.Windows.Forms.MessageBox.Show("GetFirstDocument fails with exception code: " + ex.Message)

        End Try


    End Sub

    Public Sub SetLanguageStrings()

        Try
            Dim TextBuffer(100) As Byte

            ' Each call returns the string's length in ret, and Left keeps only that many
            ' characters, so anything past it in the reused TextBuffer is dropped. For example, a
            ' return of 4 keeps the first four characters, whatever a longer earlier string left
            ' behind.
            ret = GWGetLanguageString(20, TextBuffer, 100)

            SaveStr = Microsoft.VisualBasic.Left(ByteToStrArray(TextBuffer), ret)

            ret = GWGetLanguageString(21, TextBuffer, 100)

            SaveAsStr = Microsoft.VisualBasic.Left(ByteToStrArray(TextBuffer), ret)

            ret = GWGetLanguageString(22, TextBuffer, 100)

            OpenStr = Microsoft.VisualBasic.Left(ByteToStrArray(TextBuffer), ret)

            ret = GWGetLanguageString(23, TextBuffer, 100)

            OpenStr2 = Microsoft.VisualBasic.Left(ByteToStrArray(TextBuffer), ret)

            ret = GWGetLanguageString(24, TextBuffer, 100)

            CloseStr = Microsoft.VisualBasic.Left(ByteToStrArray(TextBuffer), ret)

            ret = GWGetLanguageString(25, TextBuffer, 100)

            ExitStr = Microsoft.VisualBasic.Left(ByteToStrArray(TextBuffer), ret)

            ret = GWGetLanguageString(26, TextBuffer, 100)

            ClosePromptStr = Microsoft.VisualBasic.Left(ByteToStrArray(TextBuffer), ret)


            ret = GWGetLanguageString(27, TextBuffer, 100)

            ' Hot keys are read through the same language-string call as the menu text, so each
            ' language can bind different keys.
            OpenHotKey1 = Microsoft.VisualBasic.Left(ByteToStrArray(TextBuffer), ret)

            ret = GWGetLanguageString(28, TextBuffer, 100)

            OpenHotKey2 = Microsoft.VisualBasic.Left(ByteToStrArray(TextBuffer), ret)


            ret = GWGetLanguageString(29, TextBuffer, 100)

            SaveHotKey1 = Microsoft.VisualBasic.Left(ByteToStrArray(TextBuffer), ret)

            ret = GWGetLanguageString(30, TextBuffer, 100)

            SaveHotKey2 = Microsoft.VisualBasic.Left(ByteToStrArray(TextBuffer), ret)

            ret = GWGetLanguageString(31, TextBuffer, 100)

            SaveAsHotKey = Microsoft.VisualBasic.Left(ByteToStrArray(TextBuffer), ret)

            ret = GWGetLanguageString(32, TextBuffer, 100)

            CloseHotKey = Microsoft.VisualBasic.Left(ByteToStrArray(TextBuffer), ret)

            ret = GWGetLanguageString(33, TextBuffer, 100)

            ExitHotKey = Microsoft.VisualBasic.Left(ByteToStrArray(TextBuffer), ret)


            ret = GWGetLanguageString(34, TextBuffer, 100)

            FileMenuStr = Microsoft.VisualBasic.Left(ByteToStrArray(TextBuffer), ret)

        Catch ex As Exception

            System.Windows.Forms.MessageBox.Show("SetLanguageStrings fails with exception code: " + ex.Message)

        End Try

    End Sub
    Public Sub GetIntegrationState()


        Try

            Dim GroupWiseDir As String = ControlChars.NullChar
            Dim AppIntString As String = ControlChars.NullChar
            Dim IntegrationOn As Boolean
            Dim OKToContinue As Boolean

            ' The state starts as OFF, so every early exit leaves the integration off.
            IntState = "OFF"

            IntegrationOn = False

            OKToContinue = False

            IntegrationOn = IsIntegrationOn()


            ' Both the integration switch and an Excel version at or above EXCEL2007_VERSION are
            ' required. The version string goes through CInt, so a value such as "12.0" becomes
            ' 12.
            If CInt(CStr(addInInstance.Application.Version)) >= EXCEL2007_VERSION Then

                OKToContinue = True
            Else

                OKToContinue = False


            End If

            If IntegrationOn = False Or OKToContinue = False Then
                IntState = "OFF"
                Exit Sub

            End If

            ' The store's directory is fetched up front but used only when the ini file is not
            ' found under the user's application-data folder.
            Dim DirectoryBuffer(255) As Byte
            retval = GetGroupWiseDirectory(DirectoryBuffer, 255)

            GroupWiseDir = GetFolderPath(SpecialFolder.ApplicationData)
            GroupWiseDir += "\Novell\GroupWise\"

            If File.Exists(GroupWiseDir + "gwappint.inf") = False Then

                GroupWiseDir = ByteToStrArray(DirectoryBuffer)

            End If

            If System.IO.Directory.Exists(GroupWiseDir) = True Then

                IniFileName = GroupWiseDir + "gwappint.inf"

                If System.IO.File.Exists(IniFileName.ToString) = True Then

                    Dim IntStateBuffer(4) As Byte
                    ' Reads key "MS Excel" in section "Integration State" into a 4-byte buffer
                    ' with "ON" as the default, so a missing key or section counts as ON. Any
                    ' value that contains "ON" turns the integration on.
                    retval = GetPrivateProfileStringA(StrToByteArray("Integration State"), StrToByteArray("MS Excel"), StrToByteArray("ON"), IntStateBuffer, 4, StrToByteArray(IniFileName))

                    AppIntString = ByteToStrArray(IntStateBuffer)

                    If InStr(1, AppIntString, "ON") > 0 Then

                        IntState = "ON"

                    Else

                        IntState = "OFF"

                    End If

                Else
                    ' A directory without the ini file shows a message and turns the integration
                    ' off, as a missing directory does below.
                    MessageBox.Show("Groupwise integrations is not installed correctly, we recommend to reinstall Groupwise software to repair integration feature.")
                    IntState = "OFF"

                End If

            Else
                MessageBox.Show("Groupwise Client is not installed correctly, we recommend to reinstall Groupwise software to repair Groupwise Integrations dependencies.")
                IntState = "OFF"

            End If

        Catch ex As Exception

            System.Windows.Forms.MessageBox.Show("GetIntegrationState fails with exception code: " + ex.Message)

        End Try

    End Sub

End Module
