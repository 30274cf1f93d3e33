Imports System.Reflection
Imports System.Threading
Imports Utilities.FTP

' The program keeps its state in globals (CurrentNation, the val_ dialog values), so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test on a UI thread of its own (with its own My.Forms default instances) and answers the
''' dialogs it opens as a player would: each new window on top takes the next queued step.
''' </summary>
Public Class Ui
    Private ReadOnly steps As New Queue(Of Action(Of Form))
    Private handled As Form
    ''' <summary>The text of each message box dismissed.</summary>
    Public ReadOnly Messages As New List(Of String)

    ''' <summary>
    ''' Mono's settings provider reads the test host's own config, not this assembly's copy of the
    ''' program's App.config, so its settings (the stand-in servers) are copied over by hand.
    ''' </summary>
    Public Shared Sub UseProgramSettings()
        Dim config = Configuration.ConfigurationManager.OpenExeConfiguration(Configuration.ConfigurationUserLevel.None)
        For Each setting As Configuration.SettingElement In CType(config.GetSection("applicationSettings/Nations.My.MySettings"), Configuration.ClientSettingsSection).Settings
            Global.Nations.My.Settings(setting.Name) = setting.Value.ValueXml.InnerText
        Next
    End Sub

    Public Shared Sub Run(ByVal body As Action(Of Ui))
        UseProgramSettings()
        Dim failure As Runtime.ExceptionServices.ExceptionDispatchInfo = Nothing
        Dim t As New Thread(Sub()
                                Dim ui As New Ui
                                Using timer As New System.Windows.Forms.Timer With {.Interval = 50}
                                    AddHandler timer.Tick, AddressOf ui.Tick
                                    timer.Start()
                                    Try
                                        body(ui)
                                    Catch ex As Exception
                                        failure = Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex)
                                    End Try
                                End Using
                                For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                    f.Dispose()
                                Next
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ''' <summary>The next new window is handed to stepAction.</summary>
    Public Sub OnNextWindow(ByVal stepAction As Action(Of Form))
        steps.Enqueue(stepAction)
    End Sub

    ''' <summary>Types text into the next dialog's box and clicks its button.</summary>
    Public Sub Type(ByVal text As String)
        Me.OnNextWindow(Sub(f)
                    f.Controls.OfType(Of TextBox)().Single().Text = text
                    ' Clicked after this step returns, so that a message box it opens gets its own step.
                    f.BeginInvoke(New Action(AddressOf f.Controls.OfType(Of Button)().Single().PerformClick))
                End Sub)
    End Sub

    ''' <summary>Reads the next message box and closes it.</summary>
    Public Sub Dismiss()
        Me.OnNextWindow(Sub(f)
                    Messages.Add(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f))
                    f.Close()
                End Sub)
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        If steps.Count = 0 Then Return
        Dim top As Form = Application.OpenForms.Cast(Of Form).LastOrDefault()
        If top Is Nothing OrElse Not top.Visible OrElse top Is handled Then Return
        handled = top
        steps.Dequeue()(top)
    End Sub

    ''' <summary>The nation saved on the FTP server under name, or Nothing where there is none.</summary>
    Public Shared Function SavedNation(ByVal name As String) As Nation
        Dim loc As String = IO.Path.GetTempFileName()
        If Not New FTPclient(Global.Nations.My.Settings.FtpServer, "FTP_USER", "FTP_PASSWORD").Download("Nations/" & name & ".xml", loc) Then Return Nothing
        Dim saved As New Nation
        saved.LoadFromXML(loc)
        Return saved
    End Function
End Class
