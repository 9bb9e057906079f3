Imports System.IO
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' A fresh working folder, as the programs run in: song.mdb and juyin.mdb made from the shipped
''' schema, no config.ini yet. It becomes the current directory.
''' </summary>
Public Class Workspace
    Public ReadOnly Folder As String

    Public Sub New()
        Folder = Path.Combine(Path.GetTempPath(), "jetktv-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        MakeDatabase(Path.Combine(Folder, "song.mdb"), "song.sql")
        MakeDatabase(Path.Combine(Folder, "juyin.mdb"), "juyin.sql")
        Environment.CurrentDirectory = Folder
        JetKTVConfig.Main.songDBPath = ".\"
    End Sub

    Public Shared Sub MakeDatabase(file As String, schema As String, ParamArray sql() As String)
        Dim here As String = Path.GetDirectoryName(GetType(Workspace).Assembly.Location)
        IO.File.Delete(file)
        Using connection As New SqliteConnection("Data Source=" & file)
            connection.Open()
            For Each text As String In {IO.File.ReadAllText(Path.Combine(here, schema))}.Concat(sql)
                Using command As New SqliteCommand(text, connection)
                    command.ExecuteNonQuery()
                End Using
            Next
        End Using
    End Sub

    ''' <summary>Runs SQL on song.mdb and gives the first column of each row.</summary>
    Public Function Query(sql As String) As List(Of String)
        Dim rows As New List(Of String)
        Using connection As New SqliteConnection("Data Source=" & Path.Combine(Folder, "song.mdb"))
            connection.Open()
            Using reader = New SqliteCommand(sql, connection).ExecuteReader()
                While reader.Read()
                    rows.Add(Convert.ToString(reader.GetValue(0)))
                End While
            End Using
        End Using
        Return rows
    End Function

    Public Function Ini() As String
        Return File.ReadAllText(Path.Combine(Folder, "config.ini"))
    End Function

    ''' <summary>
    ''' Answers the next modal dialog or message box with this result, as a user would, once it is
    ''' open; a file dialog gets the file name typed in and is accepted.
    ''' </summary>
    Public Shared Sub AnswerNextDialog(result As DialogResult, Optional fileName As String = Nothing)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick, Sub()
                                   For Each open As Form In Application.OpenForms
                                       If open.Modal Then
                                           timer.Stop()
                                           If fileName Is Nothing Then
                                               open.DialogResult = result
                                           Else
                                               open.Controls.OfType(Of ComboBox).First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown).Text = fileName
                                               CType(open.AcceptButton, Button).PerformClick()
                                           End If
                                           Exit For
                                       End If
                                   Next
                               End Sub
        timer.Start()
    End Sub

    ''' <summary>Calls a control's protected On... method, as the window system does for an event.</summary>
    Public Shared Sub Raise(target As Object, method As String, args As EventArgs)
        target.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>Shows a new settings window as the program does, with its Load and Shown.</summary>
    Public Shared Function ShowConfig() As JetKTVConfig.Form1
        Dim form As New JetKTVConfig.Form1()
        form.Show()
        Application.DoEvents()
        Return form
    End Function
End Class
