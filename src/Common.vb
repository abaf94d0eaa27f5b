''' <summary>
''' Members that Main and ManageDupes share: the result lists, settings, text helpers and file
''' helpers.
''' </summary>
Module Common
    Public Const APP_NAME As String = "Find Duplicate Files"

    ' This is the trial edition.
    Public Const IS_TRIAL_VERSION As Boolean = True

    ' 19 digits hold the search's 10^18-byte ceiling, so text order is number order.
    Public Const MAXBYTECHARS As Integer = 19

    Public FLIST As ListBox
    Public DLIST As ListBox
    Public CONFIRMED_DUPES As Integer = 0
    Public DUPLICATE_HASHES_ONLY As String = ""

    Public Sub INIT_OBRILIN()
        Main.Text = APP_NAME
        Main.lblTITLE.Text = APP_NAME
        Main.lblShortDesc.Text = "Finds files of equal size and CRC-32 checksum under a folder."
    End Sub

    Public Function RegLoad(ByVal sName As String, ByVal sDefault As String) As String
        Return GetSetting(APP_NAME, "Settings", sName, sDefault)
    End Function

    Public Sub RegSave(ByVal sName As String, ByVal sValue As String)
        SaveSetting(APP_NAME, "Settings", sName, sValue)
    End Sub

    Public Sub OPEN_ORDERING_URL()
        On Error Resume Next
        Process.Start(Main.lblURL.Text)
    End Sub

    ''' <summary>
    ''' The n-th piece of the text, counting from 1; "" when there is none.
    ''' </summary>
    Public Function Get_Part(ByVal sText As String, ByVal sDelimiter As String, ByVal iPart As Integer) As String
        Dim parts() As String = Split(sText, sDelimiter)
        If iPart < 1 Or iPart > parts.Length Then Return ""
        Return parts(iPart - 1)
    End Function

    ''' <summary>
    ''' Writes, or appends, the text. On failure sErrInfo gets the message, which is also shown
    ''' when bShowError is set, and False is returned.
    ''' </summary>
    Public Function SaveTextToFile(ByVal sData As String, ByVal sPath As String, ByRef sErrInfo As String, ByVal bAppend As Boolean, ByVal bShowError As Boolean) As Boolean
        Try
            If bAppend Then
                IO.File.AppendAllText(sPath, sData)
            Else
                IO.File.WriteAllText(sPath, sData)
            End If
            Return True
        Catch ex As Exception
            sErrInfo = ex.Message
            If bShowError Then MsgBox(sErrInfo, MsgBoxStyle.Critical, "Error")
            Return False
        End Try
    End Function

    ''' <summary>
    ''' The whole text of the file; "" on failure, with the message in sErrInfo.
    ''' </summary>
    Public Function GetFileContents(ByVal sPath As String, ByRef sErrInfo As String) As String
        Try
            Return IO.File.ReadAllText(sPath)
        Catch ex As Exception
            sErrInfo = ex.Message
            Return ""
        End Try
    End Function

    Public Function ReplaceAnyCase(ByVal sText As String, ByVal sFind As String, ByVal sReplacement As String) As String
        Return Replace(sText, sFind, sReplacement, 1, -1, CompareMethod.Text)
    End Function

    ''' <summary>
    ''' The lower-case form used in comparisons.
    ''' </summary>
    Public Function I(ByVal sText As String) As String
        Return LCase(sText)
    End Function

    Public Function Last_Char(ByVal sText As String) As String
        Return Right(sText, 1)
    End Function

    ''' <summary>
    ''' The part after the last '\' or '/'.
    ''' </summary>
    Public Function Filename_Only(ByVal sPath As String) As String
        Return Mid(sPath, Math.Max(InStrRev(sPath, "\"), InStrRev(sPath, "/")) + 1)
    End Function

    Public Sub KillAFile(ByVal sPath As String)
        On Error Resume Next
        If IO.File.Exists(sPath) Then IO.File.Delete(sPath)
    End Sub
End Module
