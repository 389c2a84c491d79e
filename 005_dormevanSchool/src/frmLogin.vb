''' <summary>
''' A login dialog that collects a password, or accepts a preset certificate ID, and returns the
''' outcome through read-only properties and a Canceled flag that the caller reads after the form
''' closes. The constructor stores the mode and shows a recovery button only when the shared library
''' module holds a recovery address. That button emails the module's stored password to that
''' address. Clicking OK and pressing Enter in the password box go through the same check. Cancel
''' clears the credentials and sets Canceled, and closing hides the form before it goes away.
''' </summary>
Friend Class frmLogin
    Enum eType As Integer
        eLogin = 0
        eChangePass = 1
        ePolicyPass = 2
        eCertificate = 3
    End Enum
    ''' <summary>
    ''' Prefix for the recovery button's tooltip; the constructor adds a space and then the recovery
    ''' address.
    ''' </summary>
    Dim sRecuperacion As String = "Esta opción le enviará su password al email de recuperación registrado." & vbLf & "Su email de recuperación es: "
    Public Sub New(ByVal Type As eType, Optional ByVal URL As String = Nothing)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        StartPosition = FormStartPosition.CenterScreen

        _URL = URL
        _Type = Type
        ' Only login mode moves focus to the password box; the other modes keep the designer's
        ' default focus.
        Select Case Type
            Case eType.eLogin
                txtPassword.Select()

            Case Else
        End Select
        ' The button stays hidden when no recovery address is set, so its click handler runs only
        ' when an address exists.
        If dormevan.Library.modFunction.sEmailRecuperacion <> Nothing Then
            btRecuperacion.Visible = True
            ToolTip1.SetToolTip(Me.btRecuperacion, sRecuperacion & " " & dormevan.Library.modFunction.sEmailRecuperacion)
        Else
            btRecuperacion.Visible = False
        End If
        dormevan.Library.modFunction.AddSoundEvent(Me)
        Application.DoEvents() 'esto es para que el proceso de Login que viene de Firebird no me active el Notify del login

    End Sub


    Dim _UserName As String
    Dim _Password As String
    Public ReadOnly Property CertificateID() As String
        Get
            Return _CertificateID
        End Get
    End Property

    Public ReadOnly Property Password() As String
        Get
            Return _Password
        End Get

    End Property
    ''' <summary>
    ''' This is only set to True by btCancel_Click, so a caller can tell a cancel apart from a
    ''' submitted password.
    ''' </summary>
    Dim _Canceled As Boolean = False
    Public Property Canceled() As Boolean
        Get
            Return _Canceled
        End Get
        Set(ByVal Value As Boolean)
            _Canceled = Value
        End Set
    End Property

    Private _Type As eType = eType.eLogin
    Private _Domain As Boolean = False
    Private _URL As String
    Private _CertificateID As String = Nothing


    Private Sub btOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btOK.Click

        ' In login mode a set certificate ID closes the form without reading the password box.
        ' Otherwise an empty password keeps the form open, shows an error and puts focus back in
        ' the box. Other modes do nothing on OK.
        Select Case _Type
            Case eType.eLogin
                If _CertificateID <> Nothing Then
                    Me.Close()
                ElseIf txtPassword.Text.Length > 0 Then
                    _Password = txtPassword.Text
                    Me.Close()
                Else
                    MessageBox.Show("Debe Digitar el password", "Login", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    txtPassword.Focus()
                End If
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' Both credentials are cleared so that a caller reading Password after a cancel gets an empty
    ''' string.
    ''' </summary>
    Private Sub btCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCancel.Click
        _UserName = ""
        _Password = ""
        _Canceled = True
        Me.Close()
    End Sub

    Private Sub txtUser_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs)
        If e.KeyValue = Keys.Enter Then
            txtPassword.Select()
        End If
    End Sub

    ''' <summary>
    ''' Enter calls btOK_Click so that keyboard and mouse submissions pass the same check.
    ''' </summary>
    Private Sub txtPassword_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtPassword.KeyDown
        If e.KeyValue = Keys.Enter Then
            btOK_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' The form is hidden and messages are pumped so it vanishes at once, before the rest of the
    ''' close runs.
    ''' </summary>
    Private Sub frmLogin_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Me.Visible = False
        Application.DoEvents()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ShowInfo()
    End Sub

    ''' <summary>
    ''' The message holds the password kept in the library module, not the text typed in the box.
    ''' The success box appears only when SendMailMessage returns True, and any exception ends the
    ''' handler silently.
    ''' </summary>
    Private Sub btRecuperacion_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btRecuperacion.Click
        Try
            Dim gmail As New dormevan.Library.EMailHelper
            Dim smsg As String
            smsg = "Buenas" & vbLf
            smsg &= "Usted nos ha solicitado su password de ingreso al dormevanSchool." & vbLf
            smsg &= "Su password es: " & dormevan.Library.modFunction.sPassword & vbLf & vbLf
            smsg &= "Aprovechamos para recordarle que puede obtener la última versión de sistema desde nuestra página http://www.vendor.example" & vbLf & vbLf
            smsg &= "Gracias por utilizar esta herramienta"
            If gmail.SendMailMessage("noreply@mail.example", dormevan.Library.modFunction.sEmailRecuperacion, String.Empty, String.Empty, "dormevanSchool Password", smsg) Then
                MessageBox.Show("Se ha enviado su password a su email de recuperación", "dormevanSchool", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception

        End Try
    End Sub
End Class
