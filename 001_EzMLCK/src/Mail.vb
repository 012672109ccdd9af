Imports System.IO

Public Class MailMultipart
    ''' <summary>
    ''' Raw message text; Header and Body build a new parser from it on every access, so nothing
    ''' parsed is cached.
    ''' </summary>
    Private mail As String

    Public Sub New(mail As String)
        Me.mail = mail
    End Sub

    Public ReadOnly Property Header() As MailHeader
        Get
            Return New MailHeader(Me.mail)
        End Get
    End Property

    Public ReadOnly Property Body() As MailBody
        Get
            Return New MailBody(Me.mail)
        End Get
    End Property

    ''' <summary>
    ''' The file name comes from the first Content-Type value: first a quoted name, then a quoted
    ''' filename, then the Content-ID value, and finally "Temp". The result is decoded and then
    ''' reduced to a bare file name.
    ''' </summary>
    Public Function Attachment_FileName() As String
        Dim str_Rtn As String = ""
        Dim str_Wrk As String = ""
        Dim i_Sp As Integer = 0
        Dim i_Cnt As Integer = 0
        str_Wrk = Me.Header("Content-Type:")(0)
        str_Rtn = Me.GetFileName("name", str_Wrk)
        If str_Rtn = "" Then
            str_Rtn = Me.GetFileName("filename", str_Wrk)
            If str_Rtn = "" Then
                str_Wrk = Me.Header("Content-ID:")(0)
                If str_Wrk <> "" Then
                    str_Rtn = str_Wrk
                Else
                    str_Rtn = "Temp"
                End If
            End If
        End If
        str_Rtn = MailHeader.Decode(str_Rtn)
        str_Rtn = Me.StripDirectory(str_Rtn)
        Return str_Rtn
    End Function

    ''' <summary>
    ''' Keeps only the text after the last \, / or :, so "C:\in\a.txt" becomes "a.txt". A blank
    ''' result, "." or ".." becomes "Temp".
    ''' </summary>
    Private Function StripDirectory(ByVal Name As String) As String
        If Name Is Nothing Then Return "Temp"
        Dim i_Sep As Integer = Name.LastIndexOfAny(New Char() {"\"c, "/"c, ":"c})
        If i_Sep >= 0 Then
            Name = Name.Substring(i_Sep + 1)
        End If
        If Name.Trim() = "" OrElse Name.Trim() = "." OrElse Name.Trim() = ".." Then
            Name = "Temp"
        End If
        Return Name
    End Function

    ''' <summary>
    ''' Returns the text between the first pair of quotes after KeyWord, so name="a.pdf" gives
    ''' a.pdf. It returns "" when the keyword or either quote is absent.
    ''' </summary>
    Private Function GetFileName(ByVal KeyWord As String, ByVal WorkData As String) As String
        Dim str_Rtn As String = ""
        Dim i_Sp As Integer
        Dim i_Sp2 As Integer
        i_Sp = InStr(WorkData, KeyWord)
        If i_Sp = 0 Then Return str_Rtn
        ' The search starts at the keyword, so quotes earlier in the header are ignored. A double
        ' quote is preferred over a single quote.
        i_Sp2 = InStr(i_Sp, WorkData, """")
        If i_Sp2 = 0 Then
            i_Sp2 = InStr(i_Sp, WorkData, "'")
        End If
        If i_Sp2 > 0 Then
            i_Sp2 = i_Sp2 + 1
            Dim i_Sp3 As Integer = InStr(i_Sp2, WorkData, """")
            If i_Sp3 = 0 Then
                i_Sp3 = InStr(i_Sp2, WorkData, "'")
            End If
            If i_Sp3 > 0 Then
                str_Rtn = MidB(WorkData, i_Sp2, i_Sp3 - i_Sp2)
            End If
        End If
        Return str_Rtn
    End Function

    ''' <summary>
    ''' The whole body text must be valid Base64, or FromBase64String throws. FileMode.Create
    ''' replaces any existing file.
    ''' </summary>
    Public Sub Attachment_FileSave(ByVal FileName As String)
        Dim strBase64 As String = Me.Body.Text
        Dim bFile As Byte() = System.Convert.FromBase64String(strBase64)
        Using fs As New System.IO.FileStream(FileName, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            fs.Write(bFile, 0, bFile.Length)
        End Using
    End Sub
End Class

Public Class Mail

    Private mail As String

    Public Sub New(mail As String)
        ' Undoes SMTP/POP3 dot-stuffing, so a line sent as "..x" is restored to ".x" before any
        ' parsing.
        Me.mail = System.Text.RegularExpressions.Regex.Replace(mail, "\r\n\.\.", vbCrLf & ".")
    End Sub

    Public ReadOnly Property Header() As MailHeader
        Get
            Return New MailHeader(Me.mail)
        End Get
    End Property

    Public ReadOnly Property Body() As MailBody
        Get
            Return New MailBody(Me.mail)
        End Get
    End Property

End Class
