' Stand-in for Excel (Microsoft.Office.Interop.Excel): a plain host that keeps workbooks as files,
' raises the application events the add-in handles and plays the ribbon from the add-in's XML.
' It does what the host must for the add-in to run, and no more.
Imports System.Collections.Generic
Imports System.IO
Imports System.Reflection
Imports System.Xml.Linq
Imports Microsoft.Office.Core

Namespace Microsoft.Office.Interop.Excel

    Public Enum XlBuiltInDialog
        xlDialogOpen = 1
        xlDialogSaveAs = 5
    End Enum

    Public Class Range
        Public Property Address As String
        Public Property Value As Object
    End Class

    Public Class Window
        Public Property Caption As String
        Public ReadOnly Property WindowNumber As Integer = 1
    End Class

    Public Class DocumentProperty
        Public Property Value As Object = ""
    End Class

    ''' <summary>
    ''' Excel's built-in dialogs. There is no user to type into them: the open dialog opens nothing,
    ''' and the save-as dialog raises WorkbookBeforeSave as Excel's does, then saves nothing.
    ''' </summary>
    Public Class Dialog
        Private ReadOnly m_App As Application
        Private ReadOnly m_Kind As XlBuiltInDialog

        Friend Sub New(ByVal app As Application, ByVal kind As XlBuiltInDialog)
            m_App = app
            m_Kind = kind
        End Sub

        Public Function Show() As Boolean
            m_App.ShownDialogs.Add(m_Kind)
            If m_Kind = XlBuiltInDialog.xlDialogSaveAs AndAlso m_App.ActiveWorkbook IsNot Nothing Then
                m_App.RaiseBeforeSave(m_App.ActiveWorkbook, True)
            End If
            Return False
        End Function
    End Class

    ''' <summary>
    ''' A workbook is a file: the Category property on its first line, then one cell a line.
    ''' </summary>
    Public Class Workbook
        Private ReadOnly m_App As Application
        Private ReadOnly m_Category As New DocumentProperty
        Private ReadOnly m_Window As New Window
        Private m_FullName As String = ""

        Public ReadOnly Cells As New Dictionary(Of String, String)
        Public Property Saved As Boolean = True
        Public Property [ReadOnly] As Boolean
        Public Property FileFormat As Integer = 51

        Friend Sub New(ByVal app As Application, ByVal name As String)
            m_App = app
            m_Window.Caption = name
            Me.Name = name
        End Sub

        Public Property Name As String

        Public ReadOnly Property Path As String
            Get
                If m_FullName = "" Then Return ""
                Return System.IO.Path.GetDirectoryName(m_FullName)
            End Get
        End Property

        ''' <summary>
        ''' In this stub, any name but Category throws. Excel's BuiltinDocumentProperties also holds
        ''' others, such as Title and Author.
        ''' </summary>
        Public ReadOnly Property BuiltinDocumentProperties(ByVal name As String) As DocumentProperty
            Get
                If name <> "Category" Then Throw New ArgumentException("No such property: " & name)
                Return m_Category
            End Get
        End Property

        Public ReadOnly Property Windows(ByVal index As Integer) As Window
            Get
                ' This stub has one window per workbook. Excel's Windows can hold more than one
                ' window of a workbook.
                If index <> 1 Then Throw New ArgumentOutOfRangeException("index")
                Return m_Window
            End Get
        End Property

        Friend Sub Load(ByVal fileName As String)
            Dim lines As String() = File.ReadAllLines(fileName)
            If lines.Length > 0 Then m_Category.Value = lines(0)
            For i As Integer = 1 To lines.Length - 1
                Dim tab As Integer = lines(i).IndexOf(vbTab)
                If tab > 0 Then Cells(lines(i).Substring(0, tab)) = lines(i).Substring(tab + 1)
            Next
            [ReadOnly] = (File.GetAttributes(fileName) And FileAttributes.ReadOnly) <> 0
            FollowFile(fileName)
        End Sub

        Private Sub FollowFile(ByVal fileName As String)
            m_FullName = System.IO.Path.GetFullPath(fileName)
            If m_Window.Caption = Name Then m_Window.Caption = System.IO.Path.GetFileName(m_FullName)
            Name = System.IO.Path.GetFileName(m_FullName)
        End Sub

        Private Sub Write(ByVal fileName As String)
            Dim lines As New List(Of String)
            lines.Add(CStr(m_Category.Value))
            For Each cell As KeyValuePair(Of String, String) In Cells
                lines.Add(cell.Key & vbTab & cell.Value)
            Next
            File.WriteAllLines(fileName, lines)
        End Sub

        Public Sub Save()
            If m_App.RaiseBeforeSave(Me, False) Then Return
            If m_FullName = "" Then
                m_App.Dialogs(XlBuiltInDialog.xlDialogSaveAs).Show()
                Return
            End If
            If [ReadOnly] Then Throw New IOException("'" & Name & "' is read-only.")
            Write(m_FullName)
            Saved = True
        End Sub

        ''' <summary>
        ''' Like Excel's: the format's extension is added to a file name that has none.
        ''' </summary>
        Public Sub SaveAs(ByVal Filename As Object, Optional ByVal FileFormat As Object = Nothing)
            If m_App.RaiseBeforeSave(Me, False) Then Return
            Dim target As String = CStr(Filename)
            If FileFormat IsNot Nothing Then Me.FileFormat = CInt(FileFormat)
            If System.IO.Path.GetExtension(target) = "" Then target &= Application.FormatExtension(Me.FileFormat)
            Write(target)
            FollowFile(target)
            [ReadOnly] = False
            Saved = True
        End Sub

        Public Sub Close(Optional ByVal SaveChanges As Object = Nothing)
            If m_App.RaiseBeforeClose(Me) Then Return
            ' With SaveChanges omitted, a workbook with unsaved changes closes here without
            ' asking. Excel asks the user unless DisplayAlerts is False.
            If SaveChanges IsNot Nothing AndAlso CBool(SaveChanges) Then Save()
            m_App.Workbooks.Remove(Me)
        End Sub

        Public Sub Activate()
            m_App.ActiveWorkbook = Me
        End Sub
    End Class

    Public Class Workbooks
        Private ReadOnly m_App As Application
        Private ReadOnly m_List As New List(Of Workbook)
        Private m_Made As Integer

        Friend Sub New(ByVal app As Application)
            m_App = app
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return m_List.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(ByVal index As Integer) As Workbook
            Get
                ' Only a 1-based number is taken here. Excel's Workbooks also accepts a workbook's
                ' name.
                Return m_List(index - 1)
            End Get
        End Property

        Public Function Add() As Workbook
            m_Made += 1
            Return Opened(New Workbook(m_App, "Book" & m_Made))
        End Function

        Public Function Open(ByVal Filename As String) As Workbook
            Dim wb As New Workbook(m_App, "")
            wb.Load(Filename)
            Return Opened(wb)
        End Function

        Private Function Opened(ByVal wb As Workbook) As Workbook
            m_List.Add(wb)
            m_App.ActiveWorkbook = wb
            Return wb
        End Function

        Friend Sub Remove(ByVal wb As Workbook)
            m_List.Remove(wb)
            If m_App.ActiveWorkbook Is wb Then
                m_App.ActiveWorkbook = If(m_List.Count > 0, m_List(m_List.Count - 1), Nothing)
            End If
        End Sub
    End Class

    Friend Class RibbonUI
        Implements IRibbonUI
    End Class

    Friend Class RibbonControl
        Implements IRibbonControl
        Private ReadOnly m_Id As String
        Public Sub New(ByVal id As String)
            m_Id = id
        End Sub
        Public ReadOnly Property Id As String Implements IRibbonControl.Id
            Get
                Return m_Id
            End Get
        End Property
    End Class

    Public Class Application
        Public Event SheetChange(ByVal Sh As Object, ByVal Target As Range)
        Public Event WorkbookBeforeClose(ByVal Wb As Workbook, ByRef Cancel As Boolean)
        Public Event WorkbookBeforeSave(ByVal Wb As Workbook, ByVal SaveAsUI As Boolean, ByRef Cancel As Boolean)

        Public ReadOnly KeyBindings As New Dictionary(Of String, String)
        Public ReadOnly ShownDialogs As New List(Of XlBuiltInDialog)
        Public Property EnableEvents As Boolean = True
        ''' <summary>
        ''' The stub never reads DisplayAlerts, unlike Excel, where False suppresses its prompts.
        ''' </summary>
        Public Property DisplayAlerts As Boolean = True
        Public Property Version As String = "12.0"
        Public Property ActiveWorkbook As Workbook
        Public Property HasQuit As Boolean

        Private ReadOnly m_Workbooks As Workbooks
        Private m_AddIn As Object
        Private ReadOnly m_Actions As New Dictionary(Of String, String)

        Public Sub New()
            m_Workbooks = New Workbooks(Me)
        End Sub

        Public ReadOnly Property Workbooks As Workbooks
            Get
                Return m_Workbooks
            End Get
        End Property

        Public ReadOnly Property Application As Application
            Get
                Return Me
            End Get
        End Property

        Public ReadOnly Property ActiveWindow As Window
            Get
                If ActiveWorkbook Is Nothing Then Return Nothing
                Return ActiveWorkbook.Windows(1)
            End Get
        End Property

        Public ReadOnly Property Dialogs(ByVal dialog As XlBuiltInDialog) As Dialog
            Get
                Return New Dialog(Me, dialog)
            End Get
        End Property

        ''' <summary>
        ''' Only a missing Procedure removes a binding here. In Excel, an empty Procedure disables
        ''' the key instead, and this stub would store "" as a macro name.
        ''' </summary>
        Public Sub OnKey(ByVal Key As String, Optional ByVal Procedure As Object = Nothing)
            If Procedure Is Nothing Then
                KeyBindings.Remove(Key)
            Else
                KeyBindings(Key) = CStr(Procedure)
            End If
        End Sub

        ''' <summary>
        ''' Each workbook is closed unsaved, last first, and the stub stops without quitting if one
        ''' stays open. Excel instead asks about unsaved workbooks when alerts are on.
        ''' </summary>
        Public Sub Quit()
            Do While m_Workbooks.Count > 0
                Dim wb As Workbook = m_Workbooks(m_Workbooks.Count)
                wb.Close(False)
                If m_Workbooks.Count > 0 AndAlso m_Workbooks(m_Workbooks.Count) Is wb Then Return
            Loop
            HasQuit = True
        End Sub

        ''' <summary>
        ''' A user's edit of a cell of the active workbook.
        ''' </summary>
        Public Sub EditCell(ByVal address As String, ByVal value As String)
            ActiveWorkbook.Cells(address) = value
            ActiveWorkbook.Saved = False
            If EnableEvents Then RaiseEvent SheetChange(ActiveWorkbook, New Range With {.Address = address, .Value = value})
        End Sub

        Friend Function RaiseBeforeSave(ByVal wb As Workbook, ByVal saveAsUI As Boolean) As Boolean
            Dim cancel As Boolean = False
            If EnableEvents Then RaiseEvent WorkbookBeforeSave(wb, saveAsUI, cancel)
            Return cancel
        End Function

        Friend Function RaiseBeforeClose(ByVal wb As Workbook) As Boolean
            Dim cancel As Boolean = False
            If EnableEvents Then RaiseEvent WorkbookBeforeClose(wb, cancel)
            Return cancel
        End Function

        Friend Shared Function FormatExtension(ByVal format As Integer) As String
            Select Case format
                Case 50
                    Return ".xlsb"
                Case 52
                    Return ".xlsm"
                Case 56
                    Return ".xls"
            End Select
            Return ".xlsx"
        End Function

        ''' <summary>
        ''' Reads the add-in's ribbon XML, calls its onLoad and keeps the onAction of each command.
        ''' </summary>
        Public Sub LoadRibbon(ByVal addIn As IRibbonExtensibility)
            m_AddIn = addIn
            Dim ui As XElement = XElement.Parse(addIn.GetCustomUI("Microsoft.Excel.Workbook"))
            For Each command As XElement In ui.Descendants()
                If command.Attribute("idMso") IsNot Nothing AndAlso command.Attribute("onAction") IsNot Nothing Then
                    m_Actions(command.Attribute("idMso").Value) = command.Attribute("onAction").Value
                End If
            Next
            If ui.Attribute("onLoad") IsNot Nothing Then
                Callback(ui.Attribute("onLoad").Value).Invoke(addIn, New Object() {New RibbonUI})
            End If
        End Sub

        Private Function Callback(ByVal name As String) As MethodInfo
            Dim method As MethodInfo = m_AddIn.GetType().GetMethod(name)
            If method Is Nothing Then Throw New MissingMethodException(m_AddIn.GetType().Name, name)
            Return method
        End Function

        ''' <summary>
        ''' A click on a ribbon control: the add-in's callback runs, and Excel's own command after
        ''' it unless the callback set cancelDefault.
        ''' </summary>
        Public Sub ClickControl(ByVal id As String)
            If m_Actions.ContainsKey(id) Then
                Dim args As Object() = {New RibbonControl(id), False}
                Callback(m_Actions(id)).Invoke(m_AddIn, args)
                If CBool(args(1)) Then Return
            End If
            Select Case id
                Case "FileOpen"
                    Dialogs(XlBuiltInDialog.xlDialogOpen).Show()
                Case "FileSave"
                    ActiveWorkbook.Save()
                Case "FileClose"
                    ActiveWorkbook.Close()
                Case "FileExit"
                    Quit()
                Case Else
                    If id.StartsWith("FileSaveAs") Then Dialogs(XlBuiltInDialog.xlDialogSaveAs).Show()
            End Select
        End Sub
    End Class

End Namespace
