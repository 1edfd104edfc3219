' Stand-in for the add-in interfaces (Extensibility) and the Office library (Microsoft.Office.Core)
' that Excel hands to a COM add-in. Only the members the add-in calls are here.

Namespace Extensibility

    Public Enum ext_ConnectMode
        ext_cm_AfterStartup = 0
        ext_cm_Startup = 1
    End Enum

    Public Enum ext_DisconnectMode
        ext_dm_HostShutdown = 0
        ext_dm_UserClosed = 1
    End Enum

    Public Interface IDTExtensibility2
        Sub OnConnection(ByVal Application As Object, ByVal ConnectMode As ext_ConnectMode, ByVal AddInInst As Object, ByRef custom As System.Array)
        Sub OnDisconnection(ByVal RemoveMode As ext_DisconnectMode, ByRef custom As System.Array)
        Sub OnAddInsUpdate(ByRef custom As System.Array)
        Sub OnStartupComplete(ByRef custom As System.Array)
        Sub OnBeginShutdown(ByRef custom As System.Array)
    End Interface

End Namespace

Namespace Microsoft.Office.Core

    Public Interface IRibbonExtensibility
        Function GetCustomUI(ByVal RibbonID As String) As String
    End Interface

    Public Interface IRibbonUI
    End Interface

    Public Interface IRibbonControl
        ReadOnly Property Id As String
    End Interface

    ''' <summary>
    ''' The add-in as Excel knows it: Object is the add-in's own object, Application the host.
    ''' </summary>
    Public Class COMAddIn
        Public Property [Object] As Object
        Public Property Application As Object
    End Class

    Public Class CommandBars
    End Class

End Namespace
