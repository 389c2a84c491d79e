' Extends the WinForms MenuItem with a form name, a form id, its own menu id and an arbitrary tag
' object, all stored as plain values. The constructor sets both ids to -1 and the name to an empty
' string. These starting values match the DefaultValue(-1) attributes, so the designer treats
' untouched ids as defaults.
Option Compare Text
Imports System.Windows.Forms

Public Class MenuItemEx
    Inherits MenuItem
    Private m_FormName As String
    Private m_FormId As Integer
    Private m_MyMenuId As Integer
    Private m_Tag As Object
    Public Sub New()
        m_FormId = -1
        m_MyMenuId = -1
        m_FormName = ""
        m_Tag = Nothing
    End Sub
    Public Property FormName() As String
        Get
            Return m_FormName
        End Get
        Set(ByVal Value As String)
            m_FormName = Value
        End Set
    End Property
    ''' <summary>
    ''' Hidden from the property grid because it is set from code rather than in the designer.
    ''' </summary>
    <System.ComponentModel.DefaultValue(-1), System.ComponentModel.Browsable(False), System.ComponentModel.Description("Keep form id in Mdi Manager.")> _
    Public Property FormId() As Integer
        Get
            Return m_FormId
        End Get
        Set(ByVal Value As Integer)
            m_FormId = Value
        End Set
    End Property
    ''' <summary>
    ''' Shown in the property grid under Appearance, unlike FormId.
    ''' </summary>
    <System.ComponentModel.DefaultValue(-1), System.ComponentModel.Browsable(True), System.ComponentModel.Category("Appearance"), System.ComponentModel.Description("My menu id")> _
    Public Property MyMenuId() As Integer
        Get
            Return m_MyMenuId
        End Get
        Set(ByVal Value As Integer)
            m_MyMenuId = Value
        End Set
    End Property
    <System.ComponentModel.Browsable(True), System.ComponentModel.Category("Appearance"), System.ComponentModel.Description("Special object.")> _
    Public Property Tag() As Object
        Get
            Return m_Tag
        End Get
        Set(ByVal Value As Object)
            m_Tag = Value
        End Set
    End Property
    Private Sub InitializeComponent()
        '
        'MenuItemEx
        '
    End Sub

End Class
