Imports Microsoft.Office.Interop

Module SaveAs_Macro
    ''' <summary>
    ''' Each string starts as one NUL character, not as an empty string.
    ''' </summary>
    Private DocId As String = ChrW(&H0)
    Private NewDocId As String = ChrW(&H0)
    Private DocLocation As String = ChrW(&H0)
    Private DocInfoStr As String = ChrW(&H0)
    Private StoredId As String = ChrW(&H0)
    Private ret As Integer = 0
End Module
