' Declares the editor form's state fields and its group boxes, labels and text boxes; Dispose
' releases the component container before the base form disposes itself.
Partial Public Class GSEdit
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer
    Private baseoffset As Integer
    Private fb() As Byte
    ''' <summary>
    ''' The path is built once, when the form is constructed, by appending a relative path to
    ''' ServerPath. A later change to ServerPath will not update it, and a trailing backslash on
    ''' ServerPath would give a doubled separator.
    ''' </summary>
    Private filename As String = ServerPath & "\GameServer\GameServer.exe"
    Private GSver As String
    Private hasupdates As Boolean

    ''' <summary>
    ''' VB runs field initializers such as filename before this body, so they are already set when
    ''' InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skip this block when components is Nothing or when disposing is False, which is the
        ' finalizer path where managed objects must not be touched.
        If disposing AndAlso Not (components Is Nothing) Then
            components.Dispose()
        End If
        ' Always runs, so the base form still gets its disposal even when no component container
        ' exists.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Declaring the controls WithEvents lets event handlers attach to them through Handles
    ''' clauses.
    ''' </summary>
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtChaos As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSoul As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtBless As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtCreation As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtLife As System.Windows.Forms.TextBox
    Friend WithEvents txtGSVersion As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtDino As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtFeather As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
