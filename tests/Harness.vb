' Test program of EbookLib2020: drives the program's forms through their default instances under Xvfb,
' answers the modal dialogs itself, prints one line per failure and "N passed, N failed" as its last line.
Module Harness
    Public Const Server As String = "127.0.0.1,14330"
    Public Passed, Failed As Integer
    Public ReadOnly Messages As New List(Of String) ' the text of every message box the harness closed
    Private ReadOnly Answers As New Dictionary(Of Type, Action(Of Form))
    Private ReadOnly Handled As New HashSet(Of Form)
    Private WithEvents Watch As New Timer With {.Interval = 50}

    Public ReadOnly Property Forms As EbookLib_2020.My.MyProject.MyForms
        Get
            Return EbookLib_2020.My.Forms
        End Get
    End Property

    <STAThread>
    Sub Main()
        Watch.Start()
        For Each test In GetType(Tests).GetMethods(Reflection.BindingFlags.Public Or Reflection.BindingFlags.Static)
            Try
                test.Invoke(Nothing, Nothing)
                Passed += 1
            Catch ex As Reflection.TargetInvocationException
                Failed += 1
                Console.WriteLine("FAIL " & test.Name & ": " & ex.InnerException.Message)
            End Try
            For Each f In Application.OpenForms.Cast(Of Form).ToList()
                f.Close()
            Next
        Next
        Console.WriteLine(Passed & " passed, " & Failed & " failed")
        Environment.Exit(If(Failed = 0, 0, 1))
    End Sub

    Public Sub Assert(condition As Boolean, what As String)
        If Not condition Then Throw New Exception(what)
    End Sub

    ' The next form of type T that shows is handed to the action; a message box with no answer set is closed
    ' with its cancel button.
    Public Sub Answer(Of T As Form)(action As Action(Of T))
        Answers(GetType(T)) = Sub(f) action(CType(f, T))
    End Sub

    Private Sub Watch_Tick(sender As Object, e As EventArgs) Handles Watch.Tick
        For Each f In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Handled.Contains(f) Then Continue For
            Dim action As Action(Of Form) = Nothing
            If Answers.TryGetValue(f.GetType(), action) Then
                Answers.Remove(f.GetType())
            ElseIf TypeOf f Is FrmBaoCao Then
                action = Sub(box) CType(box, FrmBaoCao).BtCancel.PerformClick()
            Else
                Continue For
            End If
            Handled.Add(f)
            If TypeOf f Is FrmBaoCao Then Messages.Add(CType(f, FrmBaoCao).LabelMess.Text)
            action(f)
        Next
    End Sub

    Public Sub WritePar(text As String)
        File.WriteAllText(Path.ChangeExtension(Application.ExecutablePath, "par"), text)
    End Sub

    ' Raises a protected On… event method of a control, as the mouse or the keyboard would.
    Public Sub Raise(control As Control, method As String, e As EventArgs)
        GetType(Control).GetMethod(method, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(control, {e})
    End Sub

    ' Plays the browser engine for a form's own WB_DocumentCompleted: the clicked link is href, no link is Nothing.
    Public Sub Follow(form As Form, href As String)
        form.GetType().GetMethod("WB_DocumentCompleted", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(form, {New Link(href), New WebBrowserDocumentCompletedEventArgs(New Uri("about:blank"))})
    End Sub

    ' Answers sender.Document.ActiveElement.getAttribute("href") as the engine does for the active link.
    Public Class Link
        Private ReadOnly Href As String
        Public Sub New(href As String)
            Me.Href = href
        End Sub
        Public Function Document() As Link
            Return Me
        End Function
        Public Function ActiveElement() As Link
            Return Me
        End Function
        Public Function getAttribute(name As String) As String
            Return Href
        End Function
    End Class

    Public Function Pump(condition As Func(Of Boolean), Optional milliseconds As Integer = 5000) As Boolean
        Dim until = Environment.TickCount + milliseconds
        Do Until condition() OrElse Environment.TickCount > until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return condition()
    End Function
End Module
