Imports Microsoft.Office.Core
Imports System.Resources
Imports System.Threading
Imports System.Globalization

''' <summary>
''' Excel locates the add-in through this ProgId and GUID in its COM registration, so changing
''' either stops it loading until it is registered again.
''' </summary>
<System.Runtime.InteropServices.ProgId("gwxl2007.Connect"), System.Runtime.InteropServices.Guid("36AB1C2A-782C-4569-BDEC-E28896257012")> _
Public Class Connect
    Implements Extensibility.IDTExtensibility2

    Implements Microsoft.Office.Core.IRibbonExtensibility

    Private GWIntRibbon As Microsoft.Office.Core.IRibbonUI

    Public Sub OnBeginShutdown(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnBeginShutdown

    End Sub

    Public Sub OnAddInsUpdate(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnAddInsUpdate

    End Sub

    ''' <summary>
    ''' Auto_Open runs under en-US culture, and the user's culture is put back afterwards.
    ''' </summary>
    Public Sub OnStartupComplete(ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnStartupComplete
        'Set the culture info to English
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_English
        '
        Auto_Open()
        'Set back to the original culture - Chinese, German, or whatever
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_Backup
    End Sub

    Public Sub OnDisconnection(ByVal RemoveMode As Extensibility.ext_DisconnectMode, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnDisconnection
        'Nothing to do
    End Sub

    ''' <summary>
    ''' The user's culture is captured here, and every handler below restores it from
    ''' CultureInfo_Backup, so this must run before any of them.
    ''' </summary>
    Public Sub OnConnection(ByVal application As Object, ByVal connectMode As Extensibility.ext_ConnectMode, ByVal addInInst As Object, ByRef custom As System.Array) Implements Extensibility.IDTExtensibility2.OnConnection
        'Called when the add-in gets connected. All initialization should go here.
        'This routine is called both during conventional loading and startup completion.
        Try
            'Set application object global reference
            ExcelAppObj = CType(application, Microsoft.Office.Interop.Excel.Application)
            'Set the instance reference
            'Note - This needs to be the FIRST line of code executed. There are Excel
            '       Add-in Binding problems if it is moved
            addInInstance = addInInst
            'Set the add-in instance property.
            addInInstance.Object = Me
            'Backup the user's regional settings.
            CultureInfo_Backup = System.Threading.Thread.CurrentThread.CurrentCulture
            'Set Culture Info to "en-US"
            CultureInfo_English = New CultureInfo("en-US")
            'Set the threads culture.
            System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_English
            'Get the integration state
            GetIntegrationState()
            ' Integration-only setup runs only when GetIntegrationState has left IntState as "ON";
            ' any other value leaves Excel's own commands in charge.
            If IntState = "ON" Then
                CopyResourceFile_gwxl2007()
            End If
            'Restore the user's settings.
            System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_Backup
        Catch ex As Exception
            ' Any failure is reported in a message box and not raised back to Excel.
            System.Windows.Forms.MessageBox.Show("OnConnection fails with exception code: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The same ribbon XML is returned for every RibbonID. The XML names the callbacks below by
    ''' name, so renaming GWIntOnLoad or the GWInt command handlers breaks the ribbon binding.
    ''' </summary>
    Public Function GetCustomUI(ByVal RibbonID As String) As String Implements Microsoft.Office.Core.IRibbonExtensibility.GetCustomUI

        Return My.Resources.gwxl2007menu

    End Function


    Public Sub GWIntOnLoad(ByVal ribbon As Microsoft.Office.Core.IRibbonUI)
        'Store the ribbon reference for use for the duration of the session.
        GWIntRibbon = ribbon

    End Sub

    ''' <summary>
    ''' Setting cancelDefault to True stops Excel's built-in command from running after the add-in's
    ''' macro; False lets Excel's command run unchanged.
    ''' </summary>
    Public Sub GWIntSave(ByVal control As Microsoft.Office.Core.IRibbonControl, ByRef cancelDefault As Boolean)
        'Set the culture info to English
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_English
        If IntState = "ON" Then
            ' UIRibbonEvent is True while the macro runs, so the workbook events it raises skip
            ' their own integration handling instead of running it a second time.
            UIRibbonEvent = True
            SaveMacro()
            UIRibbonEvent = False
            cancelDefault = True
        Else
            'If integration is not turned ON then do nothing.
            cancelDefault = False
        End If
        'Set back to the original culture - Chinese, German, or whatever
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_Backup
    End Sub

    Public Sub GWIntOpen(ByVal control As Microsoft.Office.Core.IRibbonControl, ByRef cancelDefault As Boolean)
        'Set the culture info to English
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_English
        If IntState = "ON" Then
            UIRibbonEvent = True
            OpenMacro()
            UIRibbonEvent = False
            cancelDefault = True
        Else
            'If integration is not turned ON then do nothing.
            cancelDefault = False
        End If
        'Set back to the original culture - Chinese, German, or whatever
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_Backup
    End Sub

    Public Sub GWIntSaveAs(ByVal control As Microsoft.Office.Core.IRibbonControl, ByRef cancelDefault As Boolean)
        'Set the culture info to English
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_English
        If IntState = "ON" Then
            UIRibbonEvent = True
            ' The id of the clicked control selects the file format passed to SaveAsMacro, so each
            ' save-as control id must be one that StrToIntExcelFileFormat accepts.
            SaveAsMacro(StrToIntExcelFileFormat(control.Id))
            UIRibbonEvent = False
            cancelDefault = True
        Else
            'If integration is not turned ON then do nothing.
            cancelDefault = False
        End If
        'Set back to the original culture - Chinese, German, or whatever
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_Backup
    End Sub

    Public Sub GWIntClose(ByVal control As Microsoft.Office.Core.IRibbonControl, ByRef cancelDefault As Boolean)
        'Set the culture info to English
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_English

        If IntState = "ON" Then
            UIRibbonEvent = True
            CloseMacro()
            UIRibbonEvent = False
            cancelDefault = True
        Else
            'If integration is not turned ON then do nothing.
            cancelDefault = False
        End If
        'Set back to the original culture - Chinese, German, or whatever
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_Backup
    End Sub

    Public Sub GWIntExit(ByVal control As Microsoft.Office.Core.IRibbonControl, ByRef cancelDefault As Boolean)
        'Set the culture info to English
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_English
        If IntState = "ON" Then
            ' UIRibbonEvent is left True after ExitMacro, so close events raised while Excel shuts
            ' down skip the integration path.
            UIRibbonEvent = True
            ExitMacro()
            cancelDefault = True
        Else
            'If integration is not turned ON then do nothing.
            cancelDefault = False
        End If
        'Set back to the original culture - Chinese, German, or whatever
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_Backup
    End Sub


    ''' <summary>
    ''' True means OpenMacro handled the open; False means integration is off and nothing was done.
    ''' </summary>
    Public Function GWKeyOpen() As Boolean
        'Set the culture info to English
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_English
        If IntState = "ON" Then
            UIRibbonEvent = True
            'Call the Open macro to reset the Options and AutoOpen
            OpenMacro()
            UIRibbonEvent = False
            System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_Backup
            Return True
        Else
            'If integration is not turned ON then do nothing.
            System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_Backup
            Return False
        End If
    End Function

    Public Function GWKeyExit() As Boolean
        'Set the culture info to English
        System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_English
        If IntState = "ON" Then
            UIRibbonEvent = True
            ExitMacro()
            System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_Backup
            Return True
        Else
            'If integration is not turned ON then do nothing.
            System.Threading.Thread.CurrentThread.CurrentCulture = CultureInfo_Backup
            Return False
        End If
    End Function

End Class
