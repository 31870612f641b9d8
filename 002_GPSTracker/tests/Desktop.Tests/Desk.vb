Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading
Imports Mono.Data.Sqlite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One test's desktop: a fresh copy of the database in a temporary folder, the program's saved
''' settings cleared, and the program started as its exe starts it, on an STA thread of its own.
''' Message boxes are answered by a WinForms timer on that thread, their texts kept in Messages.
''' </summary>
Friend Class Desk
    Implements IDisposable

    Public ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "Desktop.Tests." & Guid.NewGuid.ToString("N"))
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Replies As New Queue(Of DialogResult)
    Private Failure As ExceptionDispatchInfo

    Public Sub New()
        If Not Environment.GetFolderPath(Environment.SpecialFolder.Personal).StartsWith(Path.GetTempPath()) Then
            Throw New InvalidOperationException("HOME must be a temporary folder (Desktop.runsettings sets one).")
        End If
        Directory.CreateDirectory(Dir)
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data", "Alarm.sql"), Path.Combine(Dir, "Alarm.sql"))
        mdlDB.ConnStr = "Data Source=" & Path.Combine(Dir, "Alarm.db")
        mdlDB.GetDataSet("Select * From [User]") ' the program's first open builds the copy from Alarm.sql
        Try
            DeleteSetting(Title)
        Catch ex As ArgumentException ' nothing saved yet
        End Try
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Dir, True)
    End Sub

    Public Shared ReadOnly Property Title As String
        Get
            Return Global.My.MyProject.Application.Info.Title
        End Get
    End Property

    ''' <summary>Runs SQL with @p0, @p1... on the database copy; returns the first value.</summary>
    Public Function Sql(ByVal Text As String, ByVal ParamArray Values() As Object) As Object
        Using Cn As New SqliteConnection("Data Source=" & Path.Combine(Dir, "Alarm.db")), Cmd As New SqliteCommand(Text, Cn)
            Cn.Open()
            For I As Integer = 0 To Values.Length - 1
                Cmd.Parameters.AddWithValue("@p" & I, Values(I))
            Next
            Return Cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Runs My.MyApplication (Startup, then frmMain as the main window); Steps runs when the
    ''' main window first idles, then the main window is closed.
    ''' </summary>
    Public Sub Start(ByVal Steps As Action(Of frmMain))
        Dim T As New Thread(Sub() RunProgram(Steps))
        T.SetApartmentState(ApartmentState.STA)
        T.Start()
        If Not T.Join(120000) Then Throw New TimeoutException("The program did not close.")
        If Failure IsNot Nothing Then Failure.Throw()
    End Sub

    Private Sub RunProgram(ByVal Steps As Action(Of frmMain))
        Dim Answer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler Answer.Tick, AddressOf AnswerBoxes
        Dim Idle As EventHandler = Nothing
        Idle = Sub()
                   RemoveHandler Application.Idle, Idle
                   Guard(Sub() Steps(Global.My.MyProject.Forms.frmMain), Nothing)
                   Global.My.MyProject.Forms.frmMain.Close()
               End Sub
        AddHandler Application.Idle, Idle
        Answer.Start()
        Guard(Sub() Call New Global.My.MyApplication().Run(New String() {}), Nothing)
        Answer.Dispose()
        ' Forms are listed process-wide under Mono: none may be left for the next test.
        For Each Left As Form In OpenForms()
            Left.Dispose()
        Next
    End Sub

    Public Sub AddAlarms(ByVal ImageURL As String)
        Sql("Insert Into [Point] (PointID, Name) Values ('P2', 'Dog'), ('P1', 'Car')")
        Sql("Insert Into AlarmLog (PointID, MapX, MapY, Direction, AlarmCase, Description, ImageURL) Values " &
            "('P1', 113.26, 23.12, 90, '03', 'LBS', ''), ('P1', 1, 2, 200, '06', '', @p0), ('P2', 0, 0, 10, '01', '', '')", ImageURL)
    End Sub

    Public Shared Function Column(ByVal Grid As DataGridView, ByVal Index As Integer) As String
        Return String.Join(",", Grid.Rows.Cast(Of DataGridViewRow).Select(Function(R) R.Cells(Index).Value))
    End Function

    ''' <summary>Once a form of type F is open (a modal one too), runs DoStep on it.</summary>
    Public Sub WhenOpen(Of F As Form)(ByVal DoStep As Action(Of F))
        Dim Poll As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler Poll.Tick,
            Sub()
                Dim Frm As Form = OpenForms.FirstOrDefault(Function(X) X.GetType() Is GetType(F) AndAlso X.Visible)
                If Frm Is Nothing Then Exit Sub
                Poll.Dispose()
                Guard(Sub() DoStep(CType(Frm, F)), Frm)
            End Sub
        Poll.Start()
    End Sub

    ''' <summary>Raises a control's event as a user would, through its protected On... method.</summary>
    Public Shared Sub Raise(ByVal Target As Control, ByVal Method As String, ByVal Args As EventArgs)
        Target.GetType().GetMethod(Method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Target, New Object() {Args})
    End Sub

    Private Shared Function OpenForms() As List(Of Form)
        Return Application.OpenForms.Cast(Of Form).ToList()
    End Function

    ' The first failure is kept for the test; the form it happened in is closed so no modal loop waits.
    Private Sub Guard(ByVal Work As Action, ByVal Frm As Form)
        Try
            Work()
        Catch ex As Exception
            If Failure Is Nothing Then Failure = ExceptionDispatchInfo.Capture(ex)
            If Frm IsNot Nothing Then Frm.Close()
        End Try
    End Sub

    ' Mono's message box is a form that keeps its text in the field msgbox_text.
    Private Sub AnswerBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each Box As Form In OpenForms().Where(Function(X) X.GetType().Name = "MessageBoxForm")
            Messages.Add(Box.GetType().GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Box).ToString)
            Box.DialogResult = If(Replies.Count > 0, Replies.Dequeue(), DialogResult.OK)
        Next
    End Sub
End Class
