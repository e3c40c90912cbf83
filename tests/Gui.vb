Imports System.Threading
''' <summary>
''' Runs every test body on one STA thread with a message loop, as the program's own UI thread,
''' so the My.Forms default instances and their controls stay on the thread that made them.
''' </summary>
Public Module Gui
    Private ReadOnly Jobs As New Collections.Concurrent.BlockingCollection(Of Action)
    Private Worker As Thread
    ''' <summary>The texts of the message boxes that the tests closed, in order.</summary>
    Public Messages As New List(Of String)

    Public Sub Run(ByVal Body As Action)
        SyncLock Jobs
            If Worker Is Nothing Then
                Worker = New Thread(Sub()
                                        For Each Job As Action In Jobs.GetConsumingEnumerable()
                                            Job()
                                        Next
                                    End Sub)
                Worker.SetApartmentState(ApartmentState.STA)
                Worker.IsBackground = True
                Worker.Start()
            End If
        End SyncLock
        Dim Failure As Exception = Nothing
        Dim Done As New ManualResetEventSlim
        Jobs.Add(Sub()
                     Try
                         Body()
                     Catch ex As Exception
                         Failure = ex
                     Finally
                         For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                             F.Close()
                         Next
                         Done.Set()
                     End Try
                 End Sub)
        If Not Done.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("the test body did not finish")
        If Failure IsNot Nothing Then Throw New Exception(Failure.Message, Failure)
    End Sub

    ''' <summary>Pumps the message loop until the condition holds; False after the timeout.</summary>
    Public Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 30) As Boolean
        Dim Until As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            If Now > Until Then Return False
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
        Return True
    End Function

    ''' <summary>
    ''' Once a modal form of type T (a dialog, or a message box when T is Form) shows, runs Act on
    ''' it from the message loop; a message box's text goes to Messages and the box is answered
    ''' with Answer.
    ''' </summary>
    Public Sub OnModal(Of T As Form)(ByVal Act As Action(Of T), Optional ByVal Answer As DialogResult = DialogResult.OK)
        Dim Tick As New System.Windows.Forms.Timer With {.Interval = 50}
        AddHandler Tick.Tick, Sub()
                                  For Each F As Form In Application.OpenForms.Cast(Of Form).ToList()
                                      If Not F.Visible Then Continue For
                                      Dim IsBox As Boolean = F.GetType().Name = "MessageBoxForm"
                                      If IsBox <> (GetType(T) Is GetType(Form)) OrElse Not TypeOf F Is T Then Continue For
                                      Tick.Stop()
                                      If IsBox Then
                                          Messages.Add(CStr(F.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(F)))
                                          F.DialogResult = Answer
                                      End If
                                      If Act IsNot Nothing Then Act(DirectCast(F, T))
                                      If IsBox Then F.Close()
                                      Exit For
                                  Next
                              End Sub
        Tick.Start()
    End Sub

    ''' <summary>Opens the main window as the program starts it, with a Page recording its pages.</summary>
    Public Function StartMain(ByRef P As Page) As 懒人读书.Main
        Dim M As 懒人读书.Main = 懒人读书.My.MyProject.Forms.Main
        P = New Page(M.内容)
        M.Show()
        Return M
    End Function

    ''' <summary>A book folder as the search form adds it: Config.xml and an empty Book.mdb.</summary>
    Public Sub MakeBook(ByVal Folder As String, ByVal Name As String, Optional ByVal Author As String = "", Optional ByVal State As String = "", Optional ByVal Url As String = "", Optional ByVal Rule As String = "")
        IO.Directory.CreateDirectory("Book/" & Folder)
        Dim X As New 懒人读书.Clsxml("Book/" & Folder & "/Config.xml")
        X.AddAppNode("书籍信息", "书籍名称", Name)
        X.AddAppNode("书籍信息", "书籍地址", Url)
        X.AddAppNode("书籍信息", "采集规则", Rule)
        X.AddAppNode("书籍信息", "书籍作者", Author)
        X.AddAppNode("书籍信息", "书籍状态", State)
        X.AddAppNode("书籍信息", "书籍封面", "../../Skin/Frontc.jpg")
        IO.File.Copy("Mode/Book.mdb", "Book/" & Folder & "/Book.mdb", True)
    End Sub

    ''' <summary>Answers the next message box with Answer, keeping its text in Messages.</summary>
    Public Sub AnswerMsgBox(Optional ByVal Answer As DialogResult = DialogResult.OK)
        OnModal(Of Form)(Nothing, Answer)
    End Sub
End Module
