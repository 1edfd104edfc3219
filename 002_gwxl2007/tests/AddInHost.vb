Imports System.IO
Imports System.Windows.Forms
Imports gwxl2007
Imports Microsoft.Office.Interop

' Excel's part for the add-in's job tests: a GroupWise store and client folder of the test's own,
' Excel loading the add-in, and a user answering its message boxes.
Friend Class AddInHost
    ''' <summary>
    ''' A fresh folder under the temp path, named from a new GUID, so that each host has its own
    ''' store and client folder, even when one test makes several hosts (LoadingTests makes four).
    ''' Nothing here deletes it.
    ''' </summary>
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "gwxl-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Store As String = Path.Combine(Root, "store")
    ''' <summary>
    ''' XLSTART under the config root that XDG_CONFIG_HOME is pointed at below. LoadingTests checks
    ''' that a load puts gwxl2007.xlam here when it was missing.
    ''' </summary>
    Public ReadOnly XlStart As String = Path.Combine(Root, "config", "Microsoft", "Excel", "XLSTART")
    Public App As Excel.Application
    Public Connect As Connect
    Public ReadOnly Prompts As New List(Of String)
    Private m_Answers As New Queue(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks on the message loop. It can therefore click a button while a
    ''' modal message box is up and the test's own call is still blocked inside it.
    ''' </summary>
    Private WithEvents m_Timer As New Timer With {.Interval = 50}

    ''' <summary>
    ''' iniState becomes the "MS Excel" value under [Integration State] in gwappint.inf. With
    ''' installed False, the xlam is left out of XLSTART.
    ''' </summary>
    Public Sub New(Optional ByVal iniState As String = "ON", Optional ByVal installed As Boolean = True)
        Directory.CreateDirectory(Store)
        Directory.CreateDirectory(Path.Combine(Root, "client"))
        File.WriteAllText(Path.Combine(Root, "client", "gwappint.inf"), "[Integration State]" & vbLf & "MS Excel=" & iniState & vbLf)
        If installed Then
            Directory.CreateDirectory(XlStart)
            File.WriteAllBytes(Path.Combine(XlStart, "gwxl2007.xlam"), New Byte() {})
        End If
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(Root, "config"))
        Environment.SetEnvironmentVariable("GW_STORE", Store)
        Environment.SetEnvironmentVariable("GW_CLIENT_DIR", Path.Combine(Root, "client"))
        ' Environment variables belong to the whole process and outlive a host, so each new host
        ' clears the per-test settings. For the same reason, the test assembly turns off parallel
        ' tests.
        For Each setting As String In {"GW_SELECT", "GW_SAVEAS_TITLE", "GW_PENDING_DOC", "GW_INTEGRATION"}
            Environment.SetEnvironmentVariable(setting, Nothing)
        Next
        App = New Excel.Application()
    End Sub

    ''' <summary>
    ''' For example, Id(3) gives "::ODMA\GRPWISE\STORE.PO.LIB:3", the string the tests compare with
    ''' GetDocumentId.
    ''' </summary>
    Public Shared Function Id(ByVal number As Integer) As String
        Return "::ODMA\GRPWISE\STORE.PO.LIB:" & number
    End Function

    ' A stored document, as the client would hold it.
    Public Sub AddDocument(ByVal number As Integer, ByVal title As String, Optional ByVal cell As String = "A1" & vbTab & "1")
        ' <n>.info holds the title, then ".xlsx 1". <n>.xlsx starts with the id line, which the
        ' Excel stub loads as the Category property, then one tab-separated cell a line.
        File.WriteAllText(Path.Combine(Store, number & ".info"), title & vbLf & ".xlsx 1" & vbLf)
        File.WriteAllText(Path.Combine(Store, number & ".xlsx"), Id(number) & vbLf & cell & vbLf)
    End Sub

    Public Sub Load()
        ' Adding is set through its type name, so a flag left by an earlier Load in the same
        ' process would carry over if it were not cleared here.
        Startup_Macro.Adding = False
        ' Follows Excel's startup order: OnConnection, OnStartupComplete, then the ribbon load,
        ' which calls onLoad. Calling Load again makes a new Connect on the same App.
        Connect = New Connect()
        Dim custom As System.Array = New Object() {}
        Connect.OnConnection(App, Extensibility.ext_ConnectMode.ext_cm_Startup, New Microsoft.Office.Core.COMAddIn With {.Application = App}, custom)
        Connect.OnStartupComplete(custom)
        App.LoadRibbon(Connect)
    End Sub

    ' The next message boxes are answered by clicking these buttons, in turn.
    Public Sub Answer(ByVal ParamArray buttons As String())
        For Each button As String In buttons
            m_Answers.Enqueue(button)
        Next
        m_Timer.Start()
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs) Handles m_Timer.Tick
        For Each form As Form In Application.OpenForms
            For Each control As Control In AllControls(form)
                ' The & of a mnemonic is dropped before comparing, so "&No" matches "No". The
                ' form's title goes into Prompts. The timer stops before the click once the queue
                ' is empty, so the next tick cannot Peek an empty queue. If no open form has the
                ' wanted button, the tick does nothing and the next one tries again.
                If TypeOf control Is Button AndAlso control.Text.Replace("&", "") = m_Answers.Peek() Then
                    Prompts.Add(form.Text)
                    m_Answers.Dequeue()
                    If m_Answers.Count = 0 Then m_Timer.Stop()
                    CType(control, Button).PerformClick()
                    Return
                End If
            Next
        Next
    End Sub

    Private Shared Function AllControls(ByVal parent As Control) As IEnumerable(Of Control)
        ' Depth-first: each control comes before its own children, at any depth.
        Return parent.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(AllControls(c)))
    End Function
End Class
