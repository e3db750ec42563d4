Imports System.Net
Imports System.IO
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmOutboxWeb
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before anything touches a control field. Until it runs, every
    ''' WithEvents field below is Nothing and any access throws NullReferenceException.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Managed components are released only on an explicit Dispose, never from the finalizer
        ' path where disposing is False. The null check is needed because components stays Nothing
        ' when the designer adds no components to the container.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base call must run on both paths, since it releases the window handle and the child
        ' controls. It comes last so the components above are gone before the form itself is torn
        ' down.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cmdsave As System.Windows.Forms.Button
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbprofile As System.Windows.Forms.ComboBox

    ''' <summary>
    ''' r is only declared here and stays Nothing until something assigns a new Random. The Integer
    ''' fields below start at 0 and the String fields start as Nothing, not as an empty string.
    ''' </summary>
    Dim r As Random
    Dim num As Integer
    Dim pname As String 'profile name
    Dim mobid As String
    Dim qpath As String
    Dim uname As String
    Dim pword As String
    Dim fsize As Integer
    Dim qsize As Integer
    Dim wdelay As Integer
    Dim qdelay As Integer
    Dim no As Integer
    Dim k As Integer
    Dim j As Integer
    Dim i As Integer

    ''' <summary>
    ''' VB array bounds are upper indices, not lengths, so bunchs and mobs each have eleven slots, 0
    ''' through 10. Ten accounts numbered 1 to 10 fit without an offset. Changing the bound to 9
    ''' would make index 10 throw IndexOutOfRangeException.
    ''' </summary>
    Dim bunchs(10) As String
    Dim mobs(10) As String
    Dim mobstr As String
    Dim messtr As String
    Dim mob As String
    Dim mob1 As String
    Dim path As String
    ''' <summary>
    ''' The request, response, stream and reader are kept as fields, so they outlive any single
    ''' method call. A response and its reader hold the underlying connection until they are closed.
    ''' Any code that opens one must close it before the field is reassigned.
    ''' </summary>
    Dim webreq As WebRequest
    Dim response As HttpWebResponse
    Dim st As Stream
    Dim sr As StreamReader
    Dim newurl As String
    Dim mainanswer As String
    Dim answer As String
    Dim returnstr As String
    Dim logindata As String

    ''' <summary>
    ''' Same rule applies here: f has 51 elements, indices 0 through 50.
    ''' </summary>
    Dim f(50) As String
End Class
