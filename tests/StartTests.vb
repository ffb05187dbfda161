' Drives the program's start-up under test. NewMachine moves the shared data folder and the
' evaluation records file aside, so the program finds neither, and puts them back on Dispose.
' StartUi ticks every 100 ms on the UI thread. On each tick it answers message boxes with Answer
' and records their text, fills and accepts the text input box, and closes the splash screen.
' StartTests gets a fresh NewMachine for each test. Each test opens a StartUi before running code
' that shows modal dialogs, because the timer also ticks inside those dialogs' message loops.
Imports System.Reflection

''' <summary>
''' Finds controls by name and clicks them as a user would, and answers the modal dialogs the code
''' opens (message boxes, the activation code box) while it waits in them.
''' </summary>
Friend Class StartUi
    Implements IDisposable

    ''' <summary>
    ''' A Windows Forms timer ticks only while a message loop pumps, such as in ShowDialog or
    ''' Application.DoEvents, so the handler runs while the code under test waits in a dialog.
    ''' </summary>
    Private WithEvents moTimer As New Windows.Forms.Timer With {.Interval = 100}
    Public ReadOnly Messages As New List(Of String)
    ''' <summary>
    ''' Every message box gets this result, so a test sets it before the dialog opens.
    ''' </summary>
    Public Answer As DialogResult = DialogResult.OK
    Public InputText As String = String.Empty

    Public Sub New()
        moTimer.Start()
    End Sub

    ''' <summary>
    ''' Searches all descendants, not just direct children; a name with no match throws, because
    ''' indexing the empty result fails.
    ''' </summary>
    Public Shared Function Ctl(ByVal Parent As Control, ByVal Name As String) As Control
        Return Parent.Controls.Find(Name, True)(0)
    End Function

    ''' <summary>
    ''' Invokes the protected OnClick through reflection, which raises the Click handlers of any
    ''' control type, not only buttons.
    ''' </summary>
    Public Shared Sub Click(ByVal Target As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, New Object() {EventArgs.Empty})
    End Sub

    Private Sub moTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles moTimer.Tick
        ' The open forms are copied first, because answering or closing a form changes
        ' Application.OpenForms while the loop runs.
        For Each loForm As Form In Application.OpenForms.Cast(Of Form).ToList
            ' The message box type is matched by name and its text is read from a non-public
            ' field, because the type is not referenced directly.
            If loForm.GetType.Name = "MessageBoxForm" Then
                Messages.Add(CStr(loForm.GetType.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(loForm)))
                ' Setting DialogResult on a modal form ends its ShowDialog with that result.
                loForm.DialogResult = Answer
            ElseIf TypeOf loForm Is F_TextInputBox AndAlso loForm.Visible Then
                loForm.Controls.OfType(Of TextBox).First(Function(t) Not t.ReadOnly).Text = InputText
                CType(loForm.AcceptButton, Button).PerformClick()
            ElseIf TypeOf loForm Is F_SplashScreen Then
                loForm.Close()
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        moTimer.Dispose()
    End Sub
End Class

''' <summary>
''' Makes this machine one that the program has not seen, for a test that starts the program: the
''' budget spaces' folder (welsaTia\IncComp in the common application data) and the licence
''' stand-in's evaluation records are moved aside, and put back after the test.
''' </summary>
Friend Class NewMachine
    Implements IDisposable

    ''' <summary>
    ''' Recorded before anything moves, so Dispose deletes this parent folder only if it did not
    ''' exist beforehand.
    ''' </summary>
    Private ReadOnly mtMaker As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "welsaTia")
    Private ReadOnly mbMakerWasThere As Boolean = Directory.Exists(mtMaker)
    Private ReadOnly mtCommon As String = Path.Combine(mtMaker, "IncComp")
    Public ReadOnly Records As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData),
                                                     "arealbudget-licence-standin", "records.txt")
    ''' <summary>
    ''' The random suffix keeps the set-aside copies from clashing with existing names.
    ''' </summary>
    Private ReadOnly mtKept As String = ".kept_" & Guid.NewGuid.ToString("N")

    Public Sub New()
        ' The records folder is created so a test can write the records file directly.
        Directory.CreateDirectory(Path.GetDirectoryName(Records))
        If File.Exists(Records) Then File.Move(Records, Records & mtKept)
        If Directory.Exists(mtCommon) Then Directory.Move(mtCommon, mtCommon & mtKept)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The test's own copies are removed before the kept ones are moved back, because a move
        ' fails when its target exists.
        File.Delete(Records)
        If File.Exists(Records & mtKept) Then File.Move(Records & mtKept, Records)
        If Directory.Exists(mtCommon) Then Directory.Delete(mtCommon, True)
        If Directory.Exists(mtCommon & mtKept) Then Directory.Move(mtCommon & mtKept, mtCommon)
        If Not mbMakerWasThere AndAlso Directory.Exists(mtMaker) Then Directory.Delete(mtMaker, True)
    End Sub
End Class

Public Class StartTests
    Implements IDisposable

    ''' <summary>
    ''' A new test class instance, and so a new NewMachine, is made for each test.
    ''' </summary>
    Private ReadOnly moMachine As New NewMachine

    Public Sub Dispose() Implements IDisposable.Dispose
        moMachine.Dispose()
    End Sub

    <Fact>
    Public Sub FirstStartReachesTheMainWindowWithItsProjection()
        Using loUi As New StartUi
            Dim loMain As New F_MDIMain
            loMain.Show()
            ' Lets queued start-up messages and StartUi's timer run before the asserts.
            Application.DoEvents()

            Assert.Same(loMain, M_Common.moF_MDIMain)
            Assert.Equal(M_Enums.AppMode.Evaluation, M_Common.geAppMode)
            Assert.True(File.Exists(M_Common.gtApp_Data_Set_Path))
            Dim loProjection As ListView = CType(StartUi.Ctl(loMain, "lvwProjection_Projection"), ListView)
            Assert.True(loProjection.Visible)
            Assert.NotEmpty(loProjection.Items)

            ' A panel button brings its panel to the front.
            Dim loPanel As Control = StartUi.Ctl(loMain, "pnlCalculators")
            ' Index 0 in the parent's child list is the front of the z-order, so the panel starts
            ' behind another.
            Assert.NotEqual(0, loPanel.Parent.Controls.GetChildIndex(loPanel))
            StartUi.Click(StartUi.Ctl(loMain, "btnCalculators"))
            Assert.Equal(0, loPanel.Parent.Controls.GetChildIndex(loPanel))
            ' A budget button slides out its panel.
            Assert.Equal(0, StartUi.Ctl(loMain, "pnlIncome").Width)
            StartUi.Click(StartUi.Ctl(loMain, "btnBudget_Income"))
            Assert.True(StartUi.Ctl(loMain, "pnlIncome").Width > 0)
            loMain.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub ALaterStartWithTheWindowSavedOffTheScreenDoesNotPutItThere()
        Using loUi As New StartUi
            Dim loMain As New F_MDIMain
            loMain.Show()
            loMain.Dispose()
            ' Top is set 200 pixels above the screen and saved, so the second start reads an
            ' off-screen position.
            LocalINIValues.MeTop = -200
            LocalINIValues.WriteINI()

            ' The start maximizes it instead (a window manager shows that; bare Xvfb keeps Normal).
            loMain = New F_MDIMain
            loMain.Show()

            ' The message shows the actual Top if the check fails.
            Assert.True(loMain.Top >= 0, loMain.Top.ToString)
            loMain.Dispose()
        End Using
    End Sub

    <Fact>
    Public Sub AnActivationCodeIsRefusedAndTheEvaluationGoesOn()
        ' Set first so the check does not depend on the mode left by an earlier test.
        M_Common.geAppMode = M_Enums.AppMode.Evaluation
        Using loUi As New StartUi With {.InputText = "ARB-1234-5678-9012"}
            Dim loActivation As New C_DNA_Initialization(True)

            Assert.True(loActivation.AppCancelled)
            Assert.Equal(M_Enums.AppMode.Evaluation, M_Common.geAppMode)
            ' The evaluation ends 30 days from today; a start on the 1st gives the 31st.
            Dim ltExpires As String = Date.Today.AddDays(30).ToShortDateString
            Assert.Equal({"The activation code was not accepted." & vbCrLf & vbCrLf &
                          "The program stays in evaluation until " & ltExpires & "."}, loUi.Messages)
            Assert.Equal(ltExpires, New C_DNA_Codes().ExpirationDate)
        End Using
    End Sub

    <Fact>
    Public Sub AStartAfterTheEvaluationEndsIsCancelled()
        ' This machine's evaluation began 31 days ago, one day past its 30.
        File.WriteAllText(moMachine.Records,
                          "A Real Budget|" & Environment.MachineName & "=" & Date.Today.AddDays(-31).ToString("yyyy-MM-dd") & vbLf)
        ' No is given to the expiry message, and the start must then be cancelled.
        Using loUi As New StartUi With {.Answer = DialogResult.No}
            Dim loStart As New C_DNA_Initialization(False)

            Assert.True(loStart.AppCancelled)
            Assert.Single(loUi.Messages)
            Assert.StartsWith("The evaluation period ended on " & Date.Today.AddDays(-1).ToShortDateString, loUi.Messages(0))
        End Using
    End Sub

    <Fact>
    Public Sub AboutNamesTheCopyrightHolder()
        Using loAbout As New F_About
            loAbout.Show()
            Assert.Equal("Copyright © welsaTia All rights reserved.", StartUi.Ctl(loAbout, "lblCopyright").Text)
        End Using
    End Sub
End Class
