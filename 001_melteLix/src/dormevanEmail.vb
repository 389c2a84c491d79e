' Turns a free-form string of e-mail addresses into a cleaned Collection that can be validated and
' has repeats removed. The constructor splits the raw text on punctuation, spaces and line breaks
' (SplitEmail, helped by TotalInString and LoadInString). FixIt then repairs common typing slips,
' drops pieces failing IsValidEmail when asked, and removes repeats through SentEmail and colSent.
' Both steps run only in the constructor, while Filter and ValidMultiple still hold their True
' defaults, so changing those later does not rebuild ColEmail.
Option Compare Text

Public Class dormevanEmail
#Region "---------Email parser and filter"
    '''<summary>Multiple Email Valid</summary>
    Private _ValMultiple As Boolean = True
    Public Property ValidMultiple() As Boolean
        Get
            Return _ValMultiple
        End Get
        Set(ByVal value As Boolean)
            _ValMultiple = value
        End Set
    End Property

    Private _Filter As Boolean = True
    Public Property Filter() As Boolean
        Get
            Return _Filter
        End Get
        Set(ByVal value As Boolean)
            _Filter = value
        End Set
    End Property

    Private _Email As String
    Public ReadOnly Property Email() As String
        Get
            ' Collection indexes from 1, so this is the first cleaned address; it raises when no
            ' address survived.
            Return _colEmail.Item(1)
        End Get
    End Property
    Private _colEmail As New Collection
    Public ReadOnly Property ColEmail() As Collection
        Get
            Return _colEmail
        End Get
    End Property
    Public ReadOnly Property Count() As Integer
        Get
            Return _colEmail.Count
        End Get
    End Property

    Public colSent As New System.Collections.Specialized.StringDictionary
    ''' <summary>
    ''' Set by SentEmail to the most recent address dropped as a repeat.
    ''' </summary>
    Public LastAlreadyEmail As String


    Public Sub New(ByVal Email As String)
        Me.New(Email, False)
    End Sub

    Public Sub New(ByVal Email As String, ByVal ValidFilter As Boolean)
        MyBase.New()
        _Email = Email
        SplitEmail()
        FixIt(ValidFilter)
    End Sub

    Public Function ClearEmail(ByVal email As String) As String
        Try
            Dim aux As New dormevanEmail(email, True)
            Dim s As String
            Dim saux As String = Nothing
            If aux.ColEmail.Count > 0 Then
                For Each s In aux.ColEmail
                    saux += s + ";"
                Next
                saux = Mid(saux, 1, saux.Length - 1)
            End If

            Return saux
        Catch ex As Exception
            Return email
        End Try
    End Function

    Private Sub SplitEmail()
        Dim smail As String
        smail = _Email
        Dim colBadChart As New Collection
        '<!> Varios
        Dim y As New Collection
        Try
            smail = smail.Replace(":", ";")
            smail = smail.Replace("/", ";")
            smail = smail.Replace(",", ";")
            smail = smail.Replace("\", ";")
            smail = smail.Replace(",", ";")
            smail = smail.Replace(" ", ";")
            smail = smail.Replace(Chr(10), ";") 'LF 
            smail = smail.Replace(Chr(13), ";") 'CR " \n
            smail = smail & ";"

            Dim a As Integer
            Dim sLine As String
            ' That example has three semicolons; position 2 is empty, LoadInString returns
            ' Nothing, which VB compares equal to "", so only the two addresses are added.
            For a = 1 To TotalInString(smail, ";")
                sLine = LoadInString(smail, a)
                If sLine <> "" Then
                    y.Add(sLine)
                End If

            Next

            _colEmail = y
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Rescans from the start each call and returns the trimmed span before the Position-th
    ''' separator, or Nothing when that span is empty.
    ''' </summary>
    Private Function LoadInString(ByVal Cadena As String, ByVal Position As Integer, Optional ByVal Separator As String = ";") As String
        Dim i As Integer = 1
        Dim a1 As Integer = 1
        Dim uInst1 As Integer = 1
        Cadena = Cadena & Separator
        For i = 1 To Position
            uInst1 = InStr(a1, Cadena, Separator, CompareMethod.Text)
            If i = Position Then
                If uInst1 - a1 > 0 Then
                    Return Mid(Cadena, a1, uInst1 - a1).Trim
                End If
            Else
                a1 = uInst1 + 1
            End If
        Next
        Return Nothing
    End Function

    Private Sub FixIt(Optional ByVal ValidFilter As Boolean = False)
        Dim y As New Collection
        Dim Ey As New Collection

        Dim semail As String
        Try
            '<!> Cambiamos el simbolo arroba
            Dim i As Integer = 0
            For i = 1 To _colEmail.Count
                semail = _colEmail.Item(i)
                If _Filter = True Then

                    ' A single pass, so "a...b" becomes "a..b".
                    semail = semail.Replace("..", ".")
                    semail = semail.Replace("ñ", "n")
                    semail = semail.Replace("?4", "@")
                    semail = semail.Replace(".@", "@")

                    semail = semail.Replace(".hotmail", "@hotmail")
                    semail = semail.Replace(".gmail", "@gmail")
                    semail = semail.Replace(".yahoo", "@yahoo")

                    semail = semail.Replace("@costarricense.co.cr", "@costarricense.cr")
                    semail = semail.Replace("@costarricense.com", "@costarricense.cr")

                    semail = semail.Replace(" ", ";") 'cambiamos los espacios por ;

                    If Mid(semail, Len(semail), 1) = "." Then 'eliminamos el punto al final
                        semail = Mid(semail, 1, Len(semail) - 1)
                    End If

                    'Filtramos casos especiales
                    If Right(semail, Len("@gmail")) = "@gmail" Then
                        semail = semail.Replace("@gmail", "@gmail.com")
                    End If

                    If Right(semail, Len("@hotmail")) = "@hotmail" Then
                        semail = semail.Replace("@hotmail", "@hotmail.com")
                    End If

                    'Otros correos especiales
                    If InStr(semail, "@", CompareMethod.Text) = 0 Then
                        semail = semail.Replace("gmail.com", "@gmail.com")
                        semail = semail.Replace("hotmail.com", "@hotmail.com")
                        semail = semail.Replace("yahoo.com", "@yahoo.com")
                    End If


                End If

                ' With ValidFilter False every repaired piece is kept, valid or not.
                If ValidFilter = False OrElse IsValidEmail(semail) Then
                    Ey.Add(semail)
                End If
            Next

            'verificamos que no existe dentro de las lista de correos enviados en este proceso
            If _ValMultiple = True Then
                ' Keeps the first occurrence of each address in order and drops later repeats.
                For i = 1 To Ey.Count()
                    semail = Ey.Item(i)
                    If SentEmail(semail) = False Then
                        y.Add(semail)
                    End If
                Next
            Else
                y = Ey
            End If

            ' Assigned only on success; if a step throws, _colEmail keeps the unrepaired split
            ' pieces.
            _colEmail = y

        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub
    Public Function IsValidEmail(ByVal strIn As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(strIn, "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$")
    End Function

    Private Function SentEmail(ByVal sTo As String) As Boolean

        Try
            ' Item returns Nothing for an unknown key, so a first sighting is recorded and
            ' reported as new.
            If colSent.Item(sTo) Is Nothing Then
                Call colSent.Add(sTo, 1)
                Return False
            Else
                LastAlreadyEmail = sTo
                Return True
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
            Return False
        End Try
    End Function


    Private Function TotalInString(ByVal Text As String, ByVal sChar As String) As Integer
        Try
            Dim i As Integer = 1
            Dim a1 As Integer = 0
            For i = 1 To Len(Text)
                ' Slides one character at a time and compares lowercased windows of sChar's
                ' length.
                If Mid(Text, i, Len(sChar)).ToLower = sChar.ToLower Then
                    a1 += 1
                End If
            Next
            Return a1
        Catch ex As Exception
            MsgBox(ex.Message)
            Return 0
        End Try
    End Function
#End Region


End Class
