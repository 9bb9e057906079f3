<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Const EDIT = 0
    Const NEWSONG = 1

    ''' <summary>
    ''' All of these state flags start False, so a fresh form begins with none of them set.
    ''' </summary>
    Dim isEdit As Boolean = False
    Dim isFilling As Boolean = False
    Dim isINIEdit As Boolean = False
    Dim isINIFilling As Boolean = False
    Dim formLoadOK As Boolean = False

    ''' <summary>
    ''' VB declares the upper bound here, so this array holds 2001 entries, indices 0 through 2000.
    ''' A drop of more songs grows it.
    ''' </summary>
    Dim addSong(2000) As SongData
    Dim newCount As Integer = 0
    Dim nowInAddMode As Boolean = False

    ''' <summary>
    ''' Every control field below is Nothing until InitializeComponent runs, so any code that
    ''' touches controls must come after this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form is defining dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base class release the window handle even if disposing the
        ' component container throws.
        Try
            ' Managed components are touched only when disposing is True. On the finalizer path
            ' they may already be collected. components stays Nothing when no designer component
            ' needs disposal.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
