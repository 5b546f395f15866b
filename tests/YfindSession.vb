Imports System.Reflection
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels
Imports Newtonsoft.Json
Imports YFIND
Imports YFIND.Remote

''' <summary>
''' The program's main window in the test process. It starts as the program starts without a file
''' (waiting for the sending program); a model then arrives through its remote object, or a file
''' through the load steps frm_main_Load takes for a file. Message boxes the program shows are
''' recorded and answered.
''' </summary>
Public Class YfindSession : Implements IDisposable

    Public ReadOnly Main As frm_main
    ''' <summary>"caption: text" of each message box shown, in order.</summary>
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>The answer given to the next message boxes.</summary>
    Public Answer As DialogResult = DialogResult.OK
    Private ReadOnly _boxes As New Timer With {.Interval = 50}
    Private ReadOnly _remote As RemoteObjectYFIND

    Public Sub New()
        UseTempHome()
        AddHandler _boxes.Tick, AddressOf AnswerMessageBoxes
        _boxes.Start()
        Main = New frm_main()
        Main.Show()
        Assert.True(PumpUntil(Function() Main.f_Starting.Visible OrElse Main.IsDisposed))
        _remote = CType(GetField("m_obj_remote"), RemoteObjectYFIND)
    End Sub

    ''' <summary>The sample site of stubs/sample.</summary>
    Public Shared Function Sample() As YFIND_Model.YFIND
        Return JsonConvert.DeserializeObject(Of YFIND_Model.YFIND)(File.ReadAllText(SamplePath()))
    End Function

    Public Shared Function SamplePath() As String
        Dim dir = New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until File.Exists(Path.Combine(dir.FullName, "stubs", "sample", "sample.json"))
            dir = dir.Parent
        Loop
        Return Path.Combine(dir.FullName, "stubs", "sample", "sample.json")
    End Function

    ''' <summary>Sends the model as the sending program does, with its flags.</summary>
    Public Sub Open(model As YFIND_Model.YFIND, Optional civil As Boolean = False, Optional touch As Boolean = False,
                    Optional light As Boolean = False, Optional sound As Boolean = False)
        _remote.Open(New RemoteObjectYFIND.OpenEventArgs With {.YFINDData = model, .CivilMode = civil, .YLINKMode = touch, .LightMode = light, .SoundEnable = sound})
        Pump(300)
    End Sub

    ''' <summary>Opens a .yfindz file through the steps frm_main_Load takes when started with one.</summary>
    Public Sub OpenFile(filePath As String)
        SetField("m_FilePath", filePath)
        Try
            Call_("CivilMode")
            Main.f_Splash.Show()
            Call_("FileLoad", filePath)
            Call_("MainFormLoading", filePath)
        Catch ex As TargetInvocationException
            MessageBox.Show(ex.InnerException.Message, "エラー")
            SetField("m_SettingFileSaveFlag", False)
            Main.Close()
        End Try
        Main.f_Starting.Close()
        Pump(300)
    End Sub

    Public Function GetField(name As String) As Object
        Return GetType(frm_main).GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(Main)
    End Function

    Public Sub SetField(name As String, value As Object)
        GetType(frm_main).GetField(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).SetValue(Main, value)
    End Sub

    ''' <summary>Calls a private method of frm_main.</summary>
    Public Function Call_(name As String, ParamArray args As Object()) As Object
        Return GetType(frm_main).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(Main, args)
    End Function

    Private Sub AnswerMessageBoxes(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                Messages.Add(f.Text & ": " & CStr(text))
                f.DialogResult = Answer
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Main.IsDisposed Then Main.Close()
        Pump(200)
        _boxes.Stop()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            f.Dispose()
        Next
        If _remote IsNot Nothing Then RemotingServices.Disconnect(_remote)
        For Each ch In ChannelServices.RegisteredChannels
            ChannelServices.UnregisterChannel(ch)
        Next
    End Sub

End Class
