' Stands in for the SkySoftware shell controls: the wizard (Wizard, WizardPage), a UserControl that
' shows its pages one at a time with Back, Next, Finish, Cancel and Help buttons. Written from the
' program's calls.

Namespace SkySoftware.ShellObjects

    ' Unset (0) lets the wizard decide.
    Public Enum AutoBoolean
        [True] = 1
        [False] = 2
    End Enum

    Public Enum WizardPageType
        Welcome
        Interior
        Wait
        Custom
    End Enum

    Public Class WizardPage
        Inherits Panel
        Public Property Caption As String = ""
        Public Property Description As String = ""
        ' All but Welcome pages sit under the caption header.
        Public Property PageType As WizardPageType = WizardPageType.Interior
        Public Property HelpButtonVisible As AutoBoolean
        Public Property HelpButtonEnabled As AutoBoolean
        Public Property BackButtonVisible As AutoBoolean
        Public Property CancelButtonVisible As AutoBoolean
        Public Property CancelButtonEnabled As AutoBoolean
        Public Property FinishButtonVisible As AutoBoolean
        Public Property FinishButtonEnabled As AutoBoolean
    End Class

    Public Class Wizard
        Inherits UserControl
        Implements ISupportInitialize

        Public ReadOnly Property Pages As New List(Of WizardPage)
        Public ReadOnly Property NextButton As New Button With {.Text = "&Next >"}
        Private ReadOnly back As New Button With {.Text = "< &Back"}, finish As New Button With {.Text = "&Finish"},
            cancel As New Button With {.Text = "Cancel"}, help As New Button With {.Text = "&Help"}
        Private ReadOnly head As New Label With {.Dock = DockStyle.Top, .Height = 60, .BackColor = Color.White, .Padding = New Padding(15, 10, 0, 0), .UseMnemonic = False}
        Private page As Integer

        Public Event CancelButtonClick As EventHandler(Of CancelEventArgs)
        Public Event FinishButtonClick As EventHandler(Of CancelEventArgs)

        Public Sub New()
            Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 50, .FlowDirection = FlowDirection.RightToLeft, .Padding = New Padding(8)}
            bar.Controls.AddRange({cancel, finish, NextButton, back, help})
            Controls.AddRange({head, bar})
            AddHandler back.Click, Sub() ShowPage(page - 1)
            AddHandler NextButton.Click, Sub() ShowPage(page + 1)
            AddHandler finish.Click, Sub()
                                         Dim e As New CancelEventArgs
                                         RaiseEvent FinishButtonClick(Me, e)
                                         Done(e)
                                     End Sub
            AddHandler cancel.Click, Sub()
                                         Dim e As New CancelEventArgs
                                         RaiseEvent CancelButtonClick(Me, e)
                                         Done(e)
                                     End Sub
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ' The designer has filled Pages: show the first.
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Controls.AddRange(Pages.ToArray())
            ShowPage(0)
        End Sub

        Private Sub ShowPage(ByVal i As Integer)
            page = i
            Dim p As WizardPage = Pages(i), last As Boolean = i = Pages.Count - 1
            For Each q As WizardPage In Pages
                q.Visible = q Is p
            Next
            p.BringToFront()
            head.Text = p.Caption & vbCrLf & vbCrLf & "    " & p.Description
            back.Enabled = i > 0
            NextButton.Enabled = Not last
            finish.Enabled = last OrElse p.FinishButtonEnabled = AutoBoolean.True
            back.Visible = p.BackButtonVisible <> AutoBoolean.False
            finish.Visible = p.FinishButtonVisible <> AutoBoolean.False
            cancel.Visible = p.CancelButtonVisible <> AutoBoolean.False
            cancel.Enabled = p.CancelButtonEnabled <> AutoBoolean.False
            help.Visible = p.HelpButtonVisible = AutoBoolean.True
            help.Enabled = p.HelpButtonEnabled <> AutoBoolean.False
        End Sub

        ' Closes the form unless a handler cancelled.
        Private Sub Done(ByVal e As CancelEventArgs)
            If Not e.Cancel AndAlso FindForm() IsNot Nothing Then FindForm().Close()
        End Sub
    End Class
End Namespace
