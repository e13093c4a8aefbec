' One program window at a time: the forms share the one display and the working directory.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs Form1 as the program does (created, shown, ticked by its own timer, used through its
''' menus) in a working directory of its own, where it keeps its registration file, and answers
''' the message boxes it opens.
''' </summary>
Public NotInheritable Class Session
    Implements IDisposable

    Public ReadOnly WorkingDirectory As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Public ReadOnly RegistrationFile As String = Path.Combine(WorkingDirectory, "\Windows\MLCReg2007.txt")
    Public Form As Form1
    Private ReadOnly previousDirectory As String = Environment.CurrentDirectory

    Public Sub New()
        Directory.CreateDirectory(WorkingDirectory)
        Environment.CurrentDirectory = WorkingDirectory
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-US")
    End Sub

    ''' <summary>
    ''' Starts the program anew in this directory and waits for its timer to fill the counters.
    ''' </summary>
    Public Function Start() As Form1
        If Form IsNot Nothing Then Form.Dispose()
        Form = New Form1()
        Form.Show()
        PumpUntil(Function() Form.lblSaved.Text <> "")
        Return Form
    End Function

    Public Sub PumpUntil(ByVal done As Func(Of Boolean))
        Dim deadline As Date = Date.Now.AddSeconds(10)
        Do Until done()
            If Date.Now > deadline Then Throw New TimeoutException("The program did not get there.")
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Clicks a menu item and returns the texts of the message boxes it opened, each closed once
    ''' read.
    ''' </summary>
    Public Function Click(ByVal item As MenuItem) As List(Of String)
        Dim texts As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Using answerer As New System.Windows.Forms.Timer With {.Interval = 50}
            AddHandler answerer.Tick,
                Sub()
                    For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                        If box.GetType().Name = "MessageBoxForm" AndAlso answered.Add(box) Then
                            texts.Add(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                            box.Close()
                        End If
                    Next
                End Sub
            answerer.Start()
            item.PerformClick()
        End Using
        Return texts
    End Function

    ''' <summary>
    ''' A private field of the running form, for the state a test sets or reads itself.
    ''' </summary>
    Public Property Field(ByVal name As String) As Object
        Get
            Return GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form)
        End Get
        Set(ByVal value As Object)
            GetType(Form1).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(Form, value)
        End Set
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        If Form IsNot Nothing Then Form.Dispose()
        Environment.CurrentDirectory = previousDirectory
        Directory.Delete(WorkingDirectory, True)
    End Sub

End Class
