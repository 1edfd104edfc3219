' Plays Excel's part for the add-in: loads it as Excel would, then reads one command a line standing
' for the user's clicks and keys, and prints the open workbooks after each, with Excel's own dialogs
' shown since the last command.
'   click <control id>   a ribbon control, e.g. FileOpen, FileSave, FileSaveAsExcelXlsb, FileClose
'   key <key>            a hot key, e.g. ^o or %{F4}
'   new                  a new workbook
'   edit <cell> <text>   a cell edit in the active workbook
'   save | saveas | close    Excel's own save, save as and close
Imports Microsoft.Office.Interop

Module Example

    Private m_DialogsPrinted As Integer = 0

    Function Main() As Integer
        Dim app As New Excel.Application()
        Dim addIn As New Microsoft.Office.Core.COMAddIn With {.Application = app}
        Dim connect As Object = CreateObject("gwxl2007.Connect")
        Dim custom As System.Array = New Object() {}
        connect.OnConnection(app, Extensibility.ext_ConnectMode.ext_cm_Startup, addIn, custom)
        connect.OnStartupComplete(custom)
        app.LoadRibbon(connect)
        Print(app)

        Dim line As String = Console.ReadLine()
        Do While line IsNot Nothing AndAlso Not app.HasQuit
            Dim words As String() = line.Trim().Split(New Char() {" "c}, 3)
            Select Case words(0)
                Case "click"
                    app.ClickControl(words(1))
                Case "key"
                    ' The add-in's xlam binds its keys to macros that call back into the add-in.
                    If app.KeyBindings.ContainsKey(words(1)) Then
                        If app.KeyBindings(words(1)) = "CallGWIntOpen" Then connect.GWKeyOpen()
                        If app.KeyBindings(words(1)) = "CallGWIntExit" Then connect.GWKeyExit()
                    End If
                Case "new"
                    app.Workbooks.Add()
                Case "edit"
                    app.EditCell(words(1), words(2))
                Case "save"
                    app.ActiveWorkbook.Save()
                Case "saveas"
                    app.Dialogs(Excel.XlBuiltInDialog.xlDialogSaveAs).Show()
                Case "close"
                    app.ActiveWorkbook.Close()
            End Select
            Print(app)
            line = Console.ReadLine()
        Loop
        Return 0
    End Function

    Sub Print(ByVal app As Excel.Application)
        If app.ShownDialogs.Count > m_DialogsPrinted Then
            Console.WriteLine("Excel's own dialog(s): {0}", String.Join(" ", app.ShownDialogs.Skip(m_DialogsPrinted)))
            m_DialogsPrinted = app.ShownDialogs.Count
        End If
        If app.HasQuit Then
            Console.WriteLine("Excel has quit")
            Return
        End If
        Console.WriteLine("{0} workbook(s), hot keys: {1}", app.Workbooks.Count, String.Join(" ", app.KeyBindings.Keys))
        For i As Integer = 1 To app.Workbooks.Count
            Dim wb As Excel.Workbook = app.Workbooks(i)
            Console.WriteLine("  {0}{1} | {2} | {3} | {4}", If(wb Is app.ActiveWorkbook, "*", " "), wb.Name, wb.Path, wb.Windows(1).Caption, wb.BuiltinDocumentProperties("Category").Value)
        Next
    End Sub

End Module
