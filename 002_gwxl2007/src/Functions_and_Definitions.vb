Imports System.Text
Imports Microsoft.Office.Core
Imports System.IO
Imports System.Runtime.InteropServices
Imports Microsoft.Office.Interop
Imports System.Globalization
Imports System.Reflection
Imports System.Resources

Module Functions_and_Definitions

    ''' <summary>
    ''' ExitMacro stores the result of each CloseFunction call here; True stops its close loop and
    ''' keeps Excel from quitting.
    ''' </summary>
    Public CancelDone As Boolean
    ''' <summary>
    ''' The open, save and save-as macros use the document library only when this is exactly "ON";
    ''' any other value, Nothing included, sends them to Excel's own dialogs or plain Save.
    ''' </summary>
    Public IntState As String
    ' This is for UI ribbon settings
    Public UIRibbonEvent As Boolean = False
    Public UIRibbonEventPersist As Boolean = False
    ''' <summary>
    ''' SaveAsMacro sets this to True only while Excel's own Save As dialog is showing after the
    ''' library returns GW_E_APPSELECT, and sets it back to False afterwards.
    ''' </summary>
    Public IsExcelDefaultSave As Boolean = False

    Public IsDirty() As Boolean
    Public DocumentsOpen() As String
    Public nDocumentsOpen As Integer

    ' By GWODM standards we can't change the case of the DLL files. We have to grab exactly what the file in afecto says.
    #If DEBUG Then
        ''' <summary>
        ''' Each Byte() argument is a raw byte buffer. Callers pass UTF-8 strings from
        ''' StrToByteArray as input and allocate 256-byte arrays for output. The Integer results are
        ''' compared with the GW_ return codes below.
        ''' </summary>
        Public Declare Function GWSelectDoc2 Lib "GWODM132.DLL" (ByVal DocId() As Byte, ByVal flags() As Byte) As Integer
        Public Declare Function GWOpenDoc Lib "GWODM132.DLL" (ByVal flags As UInt32, ByVal DocId() As Byte, ByVal DocLocation() As Byte) As Integer
        Public Declare Function GWSaveDoc Lib "GWODM132.DLL" (ByVal DocId() As Byte, ByVal NewDocId() As Byte) As Integer
        Public Declare Function GWCloseDoc Lib "GWODM132.DLL" (ByVal DocId() As Byte, ByVal ActiveTime As UInt32, ByVal PagesPrinted As UInt32) As Integer
        Public Declare Function GWNewDoc Lib "GWODM132.DLL" (ByVal DocId() As Byte, ByVal flags As UInt32, ByVal AppStr() As Byte) As Integer
        Public Declare Function GWSaveAs Lib "GWODM132.DLL" (ByVal DocId() As Byte, ByVal NewDocId() As Byte, ByVal AppStr() As Byte) As Integer
        Public Declare Function GWSaveAsExt Lib "GWODM132.DLL" (ByVal DocId() As Byte, ByVal NewDocId() As Byte, ByVal AppStr() As Byte, ByVal FileFmtStr() As Byte) As Integer
        Public Declare Function GWActivate Lib "GWODM132.DLL" (ByVal TheAction As Integer, ByVal DocId() As Byte) As Integer
        ''' <summary>
        ''' TheItem takes one of the GW_AUTHOR..GW_TITLETEXT attribute numbers. The shown callers
        ''' pass 255 as DataLen with a 256-byte buffer.
        ''' </summary>
        Public Declare Function GWGetDocInfo Lib "GWODM132.DLL" (ByVal DocId() As Byte, ByVal TheItem As Integer, ByVal TheData() As Byte, ByVal DataLen As Integer) As Integer
        Public Declare Function GWSetDocInfo Lib "GWODM132.DLL" (ByVal DocId() As Byte, ByVal TheItem As Integer, ByVal TheData() As Byte) As Integer
        Public Declare Function GWGetPendingDoc Lib "GWODM132.DLL" (ByVal AppExecutable() As Byte, ByVal DocId() As Byte) As Integer
        Public Declare Function GWGetLanguageString Lib "GWODM132.DLL" (ByVal StringNumber As Integer, ByVal StringBuffer() As Byte, ByVal StringSize As Integer) As Integer

        Public Declare Function IsIntegrationOn Lib "GWODM132.DLL" () As Boolean
        Public Declare Function GetGroupWiseDirectory Lib "GWODM132.DLL" (ByVal Directory() As Byte, ByVal BufSize As UInt32) As Integer
    #Else
        Public Declare Function GWSelectDoc2 Lib "gwodm132.dll" (ByVal DocId() As Byte, ByVal flags() As Byte) As Integer
        Public Declare Function GWOpenDoc Lib "gwodm132.dll" (ByVal flags As UInt32, ByVal DocId() As Byte, ByVal DocLocation() As Byte) As Integer
        Public Declare Function GWSaveDoc Lib "gwodm132.dll" (ByVal DocId() As Byte, ByVal NewDocId() As Byte) As Integer
        Public Declare Function GWCloseDoc Lib "gwodm132.dll" (ByVal DocId() As Byte, ByVal ActiveTime As UInt32, ByVal PagesPrinted As UInt32) As Integer
        Public Declare Function GWNewDoc Lib "gwodm132.dll" (ByVal DocId() As Byte, ByVal flags As UInt32, ByVal AppStr() As Byte) As Integer
        Public Declare Function GWSaveAs Lib "gwodm132.dll" (ByVal DocId() As Byte, ByVal NewDocId() As Byte, ByVal AppStr() As Byte) As Integer
        Public Declare Function GWSaveAsExt Lib "gwodm132.dll" (ByVal DocId() As Byte, ByVal NewDocId() As Byte, ByVal AppStr() As Byte, ByVal FileFmtStr() As Byte) As Integer
        Public Declare Function GWActivate Lib "gwodm132.dll" (ByVal TheAction As Integer, ByVal DocId() As Byte) As Integer
        Public Declare Function GWGetDocInfo Lib "gwodm132.dll" (ByVal DocId() As Byte, ByVal TheItem As Integer, ByVal TheData() As Byte, ByVal DataLen As Integer) As Integer
        Public Declare Function GWSetDocInfo Lib "gwodm132.dll" (ByVal DocId() As Byte, ByVal TheItem As Integer, ByVal TheData() As Byte) As Integer
        Public Declare Function GWGetPendingDoc Lib "gwodm132.dll" (ByVal AppExecutable() As Byte, ByVal DocId() As Byte) As Integer
        Public Declare Function GWGetLanguageString Lib "gwodm132.dll" (ByVal StringNumber As Integer, ByVal StringBuffer() As Byte, ByVal StringSize As Integer) As Integer

        Public Declare Function IsIntegrationOn Lib "gwodm132.dll" () As Boolean
        Public Declare Function GetGroupWiseDirectory Lib "gwodm132.dll" (ByVal Directory() As Byte, ByVal BufSize As UInt32) As Integer
    #End If
    ''' <summary>
    ''' Standard Win32 exports. Window and menu handles are declared as Integer here, and the
    ''' A-suffixed kernel32 calls take ANSI byte strings.
    ''' </summary>
    Public Declare Function GetActiveWindow Lib "user32.dll" () As Integer
    Public Declare Function GetFocus Lib "user32.dll" () As Integer
    Public Declare Function GetSystemMenu Lib "user32.dll" (ByVal hWnd As Integer, ByVal SecondVar As Integer) As Integer
    Public Declare Function RemoveMenu Lib "user32.dll" (ByVal hMenu As Integer, ByVal Item As Integer, ByVal Flag As Integer) As Integer
    Public Declare Function GetPrivateProfileStringA Lib "kernel32.dll" (ByVal AppName() As Byte, ByVal KeyName() As Byte, ByVal DefaultEntry() As Byte, ByVal ReturnedString() As Byte, ByVal BufferSize As UInt32, ByVal FileName() As Byte) As UInt32
    Public Declare Function GetSystemDirectoryA Lib "kernel32.dll" (ByVal DirectoryBuffer() As Byte, ByVal BufferSize As Integer) As Integer

    Public SaveStr As String
    Public SaveAsStr As String
    Public OpenStr As String
    Public OpenStr2 As String
    Public CloseStr As String
    Public ExitStr As String
    Public ClosePromptStr As String
    Public OpenHotKey1 As String
    Public OpenHotKey2 As String
    Public SaveHotKey1 As String
    Public SaveHotKey2 As String
    Public SaveAsHotKey As String
    Public CloseHotKey As String
    Public ExitHotKey As String
    Public FileMenuStr As String

    ''' <summary>
    ''' The Excel instance every macro here acts on. It must be assigned before any macro runs,
    ''' because each one dereferences it without a check.
    ''' </summary>
    Public ExcelAppObj As Excel.Application
    Public addInInstance As COMAddIn

    ''' <summary>
    ''' Encodes as UTF-8 and appends no terminating zero byte. For example, "abc" gives 3 bytes and
    ''' an empty string gives a zero-length array.
    ''' </summary>
    Public Function StrToByteArray(ByVal str As String) As Byte()
        Dim encoding As New System.Text.UTF8Encoding()
        Return encoding.GetBytes(str)
    End Function
    ''' <summary>
    ''' Decodes only the bytes before the first zero. For example, {65, 66, 0, 67} stops at index 2
    ''' and yields "AB". If there is no zero, the loop finishes with z equal to the array length, so
    ''' the whole buffer is decoded.
    ''' </summary>
    Public Function ByteToStrArray(ByVal bytearray() As Byte) As String
        Dim encoding As New System.Text.UTF8Encoding()
        Dim z As Integer = 0
        For z = 0 To bytearray.Length - 1
            If bytearray(z) = 0 Then
                Exit For
            End If
        Next
        Return encoding.GetString(bytearray, 0, z)
    End Function
    ''' <summary>
    ''' Both FileSaveAs and FileSaveAsExcelXlsx map to 51 (.xlsx). Any unmatched name gives 0, which
    ''' IntToStrExcelFileFormat turns into Nothing, so SaveAsMacro keeps the workbook's current
    ''' format.
    ''' </summary>
    Public Function StrToIntExcelFileFormat(ByVal str As String) As Integer
        If str = MyStrFileSaveAs Or str = MyStrFileSaveAsExcelXlsx Then
            Return MyxlOpenXMLWorkbook
        ElseIf str = MyStrFileSaveAsExcelXlsxMacro Then
            Return MyxlOpenXMLWorkbookMacroEnabled
        ElseIf str = MyStrFileSaveAsExcelXlsb Then
            Return MyxlExcel12
        ElseIf str = MyStrFileSaveAsExcel97_2003 Then
            Return MyxlExcel8
        End If
        Return 0
    End Function
    ''' <summary>
    ''' Inverse of the format lookup for the four known codes. For example, 52 gives ".xlsm" and 56
    ''' gives ".xls". Any other code, 0 included, returns Nothing, and SaveAsMacro then calls
    ''' GWSaveAs instead of GWSaveAsExt.
    ''' </summary>
    Public Function IntToStrExcelFileFormat(ByVal FileFormatId As Integer) As String
        Select Case FileFormatId
            Case MyxlOpenXMLWorkbook  ' .xlsx
                Return ".xlsx"
            Case MyxlOpenXMLWorkbookMacroEnabled  ' .xlsm
                Return ".xlsm"
            Case MyxlExcel12  ' .xlsb
                Return ".xlsb"
            Case MyxlExcel8  ' .xls
                Return ".xls"
        End Select
        Return Nothing
    End Function
    #Region "Excel Enumeration for use with Import Filter"
    ' From XlFileFormat Enumeration
    Public Const MyxlExcel12 As Integer = 50
    ''' <summary>
    ''' SaveAsMacro passes these numbers unchanged to Workbook.SaveAs as its FileFormat argument, so
    ''' each must equal the matching Excel enumeration value.
    ''' </summary>
    Public Const MyxlOpenXMLWorkbook As Integer = 51
    Public Const MyxlOpenXMLWorkbookMacroEnabled As Integer = 52
    Public Const MyxlExcel8 As Integer = 56
    #End Region
    #Region "Excel String Contents for File Save As Options"
    ''' <summary>
    ''' StrToIntExcelFileFormat compares against these names with plain string equality.
    ''' </summary>
    Public Const MyStrFileSaveAs As String = "FileSaveAs"
    Public Const MyStrFileSaveAsExcelXlsx As String = "FileSaveAsExcelXlsx"
    Public Const MyStrFileSaveAsExcelXlsxMacro As String = "FileSaveAsExcelXlsxMacro"
    Public Const MyStrFileSaveAsExcelXlsb As String = "FileSaveAsExcelXlsb"
    Public Const MyStrFileSaveAsExcel97_2003 As String = "FileSaveAsExcel97_2003"
    #End Region
    #Region "GWODM return values"
    ''' <summary>
    ''' Callers treat only GW_OK as success. GW_E_APPSELECT sends the open and save-as macros to
    ''' Excel's own dialogs, and GW_E_CANCEL leaves everything unchanged.
    ''' </summary>
    Public Const GW_OK As Integer = 0
    Public Const GW_E_FAIL As Integer = 1
    Public Const GW_E_CANCEL As Integer = 2
    Public Const GW_E_NODMS As Integer = 3
    Public Const GW_E_CANTINIT As Integer = 4
    Public Const GW_E_VERSION As Integer = 5
    Public Const GW_E_APPSELECT As Integer = 6
    Public Const GW_E_USERINT As Integer = 7
    Public Const GW_E_ACCESS As Integer = 9
    Public Const GW_E_INUSE As Integer = 10
    Public Const GW_E_DOCID As Integer = 11
    Public Const GW_E_OPENMODE As Integer = 12
    Public Const GW_E_NOOPEN As Integer = 13
    Public Const GW_E_ITEM As Integer = 14
    Public Const GW_E_OTHERAPP As Integer = 15
    #End Region
    ' Numeric Constants
    Public Const ZERO As Integer = 0
    Public Const EXCEL2007_VERSION As Integer = 12

    Public CultureInfo_Backup As System.Globalization.CultureInfo
    Public CultureInfo_English As System.Globalization.CultureInfo

    ' Program Constants
    Public Const IsDebugMode = True

    #Region "Application Constants"
    ' Db attributes
    Public Const GW_AUTHOR As Integer = 1
    ''' <summary>
    ''' Item numbers for GWGetDocInfo; the open and save-as macros request GW_TITLETEXT and show it
    ''' as the workbook window caption.
    ''' </summary>
    Public Const GW_NAME As Integer = 2
    Public Const GW_TYPE As Integer = 3
    Public Const GW_TITLETEXT As Integer = 4

    ' DB actions
    Public Const GW_NONE As Integer = 0
    Public Const GW_DELETE As Integer = 1
    Public Const GW_SHOWATTRIBUTES As Integer = 2
    Public Const GW_EDITATTRIBUTES As Integer = 3
    Public Const GW_VIEWDOC As Integer = 4
    Public Const GW_OPENDOC As Integer = 5

    ' GW Flags
    Public Const GW_MODIFYMODE As Integer = 1
    Public Const GW_VIEWMODE As Integer = 2
    Public Const GW_SILENT As Integer = 16
    #End Region


    ''' <summary>
    ''' Builds the path ApplicationData\Microsoft\Excel\XLSTART one level at a time and creates each
    ''' folder that is missing. Excel loads workbooks from this folder at startup. An existing
    ''' gwxl2007.xlam is never overwritten, and the restart notice appears only when the file is
    ''' first written.
    ''' </summary>
    Public Sub CopyResourceFile_gwxl2007()
        Try
            'Copying File gwxl2007.xlam from resource file to 
            'C:\Users\UserName\AppData\Roaming\Microsoft\Excel\XLSTART\gwxl2007.xlam
            Dim Directory As String = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData)

            'Check whether Directory exist or not.if not make the directory
            If Not System.IO.Directory.Exists(Directory) Then
                System.IO.Directory.CreateDirectory(Directory)
            End If

            'Check whether directory "Microsoft" exist or not under Application data.
            'If not create the directory 
            Directory = Directory + "\Microsoft"
            If Not System.IO.Directory.Exists(Directory) Then
                System.IO.Directory.CreateDirectory(Directory)
            End If

            'Check whether directory "Excel" exist or not under MicroSoft Directory.If not create the directory 
            Directory = Directory + "\Excel"
            If Not System.IO.Directory.Exists(Directory) Then
                System.IO.Directory.CreateDirectory(Directory)
            End If

            'check whether the directory "XLSTART" exist or not under Excel Directory.
            'If not create the directory.
            Directory = Directory + "\XLSTART"
            Dim ResourceDirectory As String = Directory
            If Not System.IO.Directory.Exists(Directory) Then
                System.IO.Directory.CreateDirectory(Directory)
            End If

            'The XLSTART directory under Excel Directory.
            'Check whether gwxl2007.xlam file exists or not
            'And copy the file in resource to that directory if not.
            Directory = Directory + "\gwxl2007.xlam"
            If Not System.IO.File.Exists(Directory) Then
                'Copy the gwxl2007 file 
                Dim ImageContent As Byte() = My.Resources.gwxl2007
                ' The file is known to be absent at this point, so OpenOrCreate creates it, and
                ' the whole resource array is written from offset 0.
                Dim VersionStream As New FileStream(Directory, FileMode.OpenOrCreate)
                VersionStream.Write(ImageContent, 0, ImageContent.Length)
                VersionStream.Close()
                'pop up a message stating that the integrations are set.
                MessageBox.Show("Groupwise Integrations finished setting your Excel software, we strongly recommend to restart your Excel application to have full interoperability with your groupwise client.")
            End If

        Catch ex As Exception
            ' Any failure while creating folders or writing the file is reported in a message box
            ' and not rethrown, so the caller continues.
            MessageBox.Show("CopyResourceFiles fails with exception code: " + ex.Message)
        End Try
    End Sub

End Module
