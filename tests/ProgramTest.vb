Imports System.IO
Imports System.Net
Imports System.Net.Sockets

''' <summary>
''' Each test starts from a fresh database made from the shipped schema, a fresh trial in the Mono
''' registry and its own sites' stand-in serving stubs/SiteServer/sample.xml. Modal dialogs and
''' message boxes are answered from a queue by a timer that ticks inside their message loops.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly Server As SiteServer
    Protected ReadOnly Table As New clsTable
    ''' <summary>The texts of the message boxes shown, in order; each is closed with OK or No.</summary>
    Protected ReadOnly Messages As New List(Of String)
    Private ReadOnly Answers As New Queue(Of Action(Of Form))
    Private WithEvents Answerer As New Timer With {.Interval = 50}

    Protected Sub New()
        File.Delete(Path.Combine(Application.StartupPath, "Data100.mdb"))
        Microsoft.Win32.Registry.LocalMachine.DeleteSubKeyTree("Software\BelleVik", False)
        Dim probe As New TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, IPEndPoint).Port
        probe.Stop()
        Server = New SiteServer(Path.Combine(Application.StartupPath, "sample.xml"))
        Server.Start(port)
        Environment.SetEnvironmentVariable("BELLEVIK_SERVER", "127.0.0.1:" & port)
        Answerer.Start()
    End Sub

    ''' <summary>The next dialog other than a message box is handed to this action.</summary>
    Protected Sub Answer(Of T As Form)(action As Action(Of T))
        Answers.Enqueue(Sub(f) action(CType(f, T)))
    End Sub

    Private Sub Answerer_Tick(sender As Object, e As EventArgs) Handles Answerer.Tick
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
            If open.GetType().Name = "MessageBoxForm" Then
                Messages.Add(CStr(open.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(open)))
                open.DialogResult = If(open.AcceptButton Is Nothing, DialogResult.No, DialogResult.OK)
                Return
            End If
            If open.Modal AndAlso Answers.Count > 0 Then
                Dim answer As Action(Of Form) = Answers.Dequeue()
                open.BeginInvoke(Sub() answer(open))
                Return
            End If
        Next
    End Sub

    ''' <summary>fMain shown as the program shows it, its Load run.</summary>
    Protected Function StartMain() As fMain
        Dim main As New fMain
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Raises a protected On... event method of a control, as the user's action does.</summary>
    Protected Shared Sub Raise(control As Object, method As String, e As EventArgs)
        control.GetType().GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {e})
    End Sub

    Protected Sub AddLog(key As Integer, time As Date)
        Dim connection As OleDb.OleDbConnection = Table.dbConnection()
        connection.Open()
        Dim command As OleDb.OleDbCommand = connection.CreateCommand()
        command.CommandText = "INSERT INTO TbLog (KEYID, CDATE, MSG) VALUES (?, ?, ?)"
        command.Parameters.AddWithValue("@KEYID", key)
        command.Parameters.AddWithValue("@CDATE", CStr(time))
        command.Parameters.AddWithValue("@MSG", "entry " & key)
        command.ExecuteNonQuery()
        connection.Close()
    End Sub

    Protected Sub SetAccount()
        Table.setTbGlobalData(1, "Text1", "seller@example.jp")
        Table.setTbGlobalData(2, "Text1", "bellevik")
        Table.setTbGlobalData(3, "Text1", "Bellevik Books")
        Table.setTbGlobalData(18, "Number1", "0")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Answerer.Stop()
        For Each open As Form In Application.OpenForms.Cast(Of Form).ToList()
            open.Dispose()
        Next
        Server.Stop()
    End Sub
End Class
