Imports System.Reflection
Imports System.Linq

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a fresh data folder that the program takes as its own, private members
''' reached by name, and a driver that answers the program's dialogs from a timer.
''' </summary>
Public Module TestSupport
    Public ReadOnly Property Main As MovieBoard.frmMain
        Get
            Return MovieBoard.My.MyProject.Forms.frmMain
        End Get
    End Property

    Private mUi As Control

    ''' <summary>
    ''' Runs the action on the one thread that owns every form of the tests, with its own message
    ''' loop, and rethrows what it throws; a dialog left open fails the test after a minute.
    ''' </summary>
    Public Sub OnUi(ByVal act As Action)
        If mUi Is Nothing Then
            Dim ready As New Threading.ManualResetEvent(False)
            Dim t As New Threading.Thread(Sub()
                                              mUi = New Control
                                              mUi.CreateControl()
                                              ready.Set()
                                              Application.Run()
                                          End Sub)
            t.SetApartmentState(Threading.ApartmentState.STA)
            t.IsBackground = True
            t.Start()
            ready.WaitOne()
        End If
        Dim err As Exception = Nothing
        Dim result = mUi.BeginInvoke(Sub()
                                         Try
                                             act()
                                         Catch ex As Exception
                                             err = ex
                                         End Try
                                         For Each oBoard In Application.OpenForms.OfType(Of MovieBoard.frmMovieBoard).ToList
                                             CloseBoard(oBoard, "No")
                                         Next
                                     End Sub)
        Assert.True(result.AsyncWaitHandle.WaitOne(60000), "The program was still busy after a minute.")
        If err IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(err).Throw()
    End Sub

    ''' <summary>Calls a member by name, private or not, and rethrows what it throws.</summary>
    Public Function Run(ByVal target As Object, ByVal name As String, ParamArray args() As Object) As Object
        Dim oType As Type = If(TypeOf target Is Type, CType(target, Type), target.GetType)
        Dim oMethod = oType.GetMethod(name, BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic)
        Try
            Return oMethod.Invoke(If(TypeOf target Is Type, Nothing, target), args)
        Catch ex As TargetInvocationException
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            Return Nothing
        End Try
    End Function

    Public Function Field(ByVal target As Object, ByVal name As String) As Object
        Return target.GetType.GetField(name, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).GetValue(target)
    End Function

    ''' <summary>
    ''' Points the program at a new, empty data folder and builds its application database there
    ''' as start-up does; returns the folder, ending in a separator.
    ''' </summary>
    Public Function NewDataFolder() As String
        Dim sFolder As String = Path.Combine(Path.GetTempPath, "mbtests", Guid.NewGuid.ToString("N")) & Path.DirectorySeparatorChar
        Directory.CreateDirectory(sFolder)
        SaveSetting("RensaVan", "Settings", "DataPath", sFolder)
        MovieBoard.RensaVanMain.dbApplication = New DataSet
        MovieBoard.RensaVanMain.gsSTCDatabaseFile = sFolder & MovieBoard.Constants.STCDatabaseName
        MovieBoard.RensaVanMain.gbDemo = True
        MovieBoard.RensaVanMain.gbAutoTips = False
        ' The main window is open, as in the program, without running its start-up.
        If Not Main.Visible Then
            Dim oLoad = GetType(Form).GetEvent("Load")
            oLoad.RemoveEventHandler(Main, [Delegate].CreateDelegate(GetType(EventHandler), Main, "frmMain_Load"))
            Main.Show()
        End If
        Run(Main, "LoadDatabase")
        MovieBoard.RensaVanMain.gsAutoSaveInterval = MovieBoard.RensaVanMain.GetValueForProperty("AutoSaveInterval")
        Run(Main, "FillList")
        Return sFolder
    End Function

    ''' <summary>
    ''' Makes a new screenplay through File > New, answering its title, beat sheet and tip
    ''' dialogs, and returns its board; inDialog, if given, runs first in the title window and the
    ''' beat sheet.
    ''' </summary>
    Public Function NewScreenplay(ByVal sTitle As String, Optional ByVal inDialog As Action(Of MovieBoard.frmMovieBoard) = Nothing) As MovieBoard.frmMovieBoard
        Using d As New DialogDriver
            d.On(Of MovieBoard.frmTitleLogLine)(Sub(f)
                                                    inDialog?.Invoke(f.MyMovieBoard)
                                                    f.txtTitle.Text = sTitle
                                                    f.txtLogLine.Text = "A thief must steal back her own past."
                                                    f.cmdSave.PerformClick()
                                                End Sub)
            d.On(Of MovieBoard.frmBeatSheet)(Sub(f)
                                                 inDialog?.Invoke(f.myMovieBoard)
                                                 f.cmbGenre.SelectedIndex = 0
                                                 For i As Integer = 1 To 15
                                                     f.Controls("txtBeat" & i).Text = "Beat " & i
                                                 Next
                                                 f.cmdSave.PerformClick()
                                             End Sub)
            d.On(Of MovieBoard.frmHelp)(Sub(f) f.cmdOK.PerformClick())
            Run(Main, "mnuFNewScreenPlay_Click", Nothing, EventArgs.Empty)
            Assert.Equal(0, d.Pending)
        End Using
        Return Application.OpenForms.OfType(Of MovieBoard.frmMovieBoard).Last
    End Function

    ''' <summary>
    ''' Closes a board, answering its question about unsaved changes, if it asks, with the
    ''' button given.
    ''' </summary>
    Public Sub CloseBoard(ByVal oBoard As Form, Optional ByVal sAnswer As String = "Yes")
        Using d As New DialogDriver
            d.Answer(sAnswer)
            oBoard.Close()
        End Using
    End Sub

    ''' <summary>The beat card whose description starts with this beat's name.</summary>
    Public Function Card(ByVal oBoard As MovieBoard.frmMovieBoard, ByVal sBeat As String) As MovieBoard.SceneCard
        Return oBoard.Controls.OfType(Of MovieBoard.SceneCard).First(Function(c) c.txtSceneDescription.Text.StartsWith(sBeat))
    End Function

    ''' <summary>Selects the screenplay with this title in the main window's list.</summary>
    Public Sub SelectScreenplay(ByVal sTitle As String)
        For Each item As ListViewItem In Main.lsvScreenplays.Items
            item.Selected = (item.Text = sTitle)
        Next
    End Sub
End Module

''' <summary>
''' Answers the dialogs that the code under test opens, in order: each step waits for the next
''' visible form of its kind and acts on it. Message boxes are answered by a button's text, and
''' their texts are kept in Messages.
''' </summary>
Public Class DialogDriver
    Implements IDisposable

    Private ReadOnly mTimer As New Timer With {.Interval = 50}
    Private ReadOnly mSteps As New Queue(Of KeyValuePair(Of Type, Action(Of Form)))
    Private ReadOnly mDone As New HashSet(Of Form)
    Public ReadOnly Messages As New List(Of String)

    Public Sub New()
        AddHandler mTimer.Tick, AddressOf OnTick
        mTimer.Start()
    End Sub

    ''' <summary>Clicks the button with this text on the next message box.</summary>
    Public Function Answer(ByVal button As String) As DialogDriver
        Dim tBox As Type = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic)
        mSteps.Enqueue(New KeyValuePair(Of Type, Action(Of Form))(tBox, Sub(f)
                                                                             Messages.Add(CStr(Field(f, "msgbox_text")))
                                                                             For Each b As Button In CType(Field(f, "buttons"), Button())
                                                                                 If b IsNot Nothing AndAlso b.Text.Replace("&", "") = button Then b.PerformClick()
                                                                             Next
                                                                         End Sub))
        Return Me
    End Function

    ''' <summary>Acts on the next form of type T that is shown.</summary>
    Public Function [On](Of T As Form)(ByVal act As Action(Of T)) As DialogDriver
        mSteps.Enqueue(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) act(CType(f, T))))
        Return Me
    End Function

    Public ReadOnly Property Pending As Integer
        Get
            Return mSteps.Count
        End Get
    End Property

    Private Sub OnTick(ByVal sender As Object, ByVal e As EventArgs)
        If mSteps.Count = 0 Then Return
        Dim oStep = mSteps.Peek
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso oStep.Key.IsInstanceOfType(f) AndAlso Not mDone.Contains(f) Then
                mDone.Add(f)
                mSteps.Dequeue()
                oStep.Value.Invoke(f)
                Return
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        mTimer.Dispose()
    End Sub
End Class

''' <summary>
''' Answers the file dialogs and input boxes that Mono shows as forms of its own: a file dialog is
''' a CommonDialog.DialogForm, an input box a plain Form.
''' </summary>
Partial Public Class DialogDriver
    ''' <summary>Types this path into the next file dialog and clicks its Open or Save button.</summary>
    Public Function AnswerFile(ByVal sPath As String) As DialogDriver
        Dim tDialogForm As Type = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic)
        mSteps.Enqueue(New KeyValuePair(Of Type, Action(Of Form))(tDialogForm, Sub(f)
                                                                                   Dim oDialog As Object = Field(f, "owner")
                                                                                   Dim flags = BindingFlags.Instance Or BindingFlags.NonPublic
                                                                                   CType(GetType(FileDialog).GetField("fileNameComboBox", flags).GetValue(oDialog), ComboBox).Text = sPath
                                                                                   CType(GetType(FileDialog).GetField("openSaveButton", flags).GetValue(oDialog), Button).PerformClick()
                                                                               End Sub))
        Return Me
    End Function

    ''' <summary>
    ''' Types this text into the next input box and clicks OK (or Cancel when sText is Nothing).
    ''' The forms open now are passed over, as the input box is a plain Form.
    ''' </summary>
    Public Function AnswerInput(ByVal sText As String) As DialogDriver
        For Each f As Form In Application.OpenForms
            mDone.Add(f)
        Next
        mSteps.Enqueue(New KeyValuePair(Of Type, Action(Of Form))(GetType(Form), Sub(f)
                                                                                     If sText Is Nothing Then
                                                                                         CType(f.CancelButton, Button).PerformClick()
                                                                                     Else
                                                                                         f.Controls.OfType(Of TextBox).Single.Text = sText
                                                                                         CType(f.AcceptButton, Button).PerformClick()
                                                                                     End If
                                                                                 End Sub))
        Return Me
    End Function
End Class
