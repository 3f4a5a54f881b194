Imports AMS_Wizard
Imports Xunit

''' <summary>
''' The tests drive FRM_Wiz through a CWizardProcess whose pages write every call they receive into
''' one shared log. The assertions therefore check the order in which the wizard calls its pages,
''' not only where it ends.
''' </summary>
Public Class FRM_WizTests

    ''' <summary>Page that logs what the wizard calls on it.</summary>
    Private Class TestPage
        Inherits USR_Wizard

        ''' <summary>
        ''' AllowNext returns this flag. A test sets it to False to keep the wizard on the page.
        ''' </summary>
        Public Allow As Boolean = True
        ''' <summary>
        ''' These hooks run after the page logs its entry, so a page can move the wizard from inside
        ''' its own Enter call.
        ''' </summary>
        Public OnEnterFromNext As Action
        Public OnEnterFromBack As Action
        ''' <summary>
        ''' All pages of a process share this list, so their entries interleave in call order.
        ''' </summary>
        Private ReadOnly m_log As List(Of String)

        Public Sub New(ByVal name As String, ByVal log As List(Of String))
            Me.Name = name
            Me.Title = name
            m_log = log
        End Sub

        Public Overrides ReadOnly Property LeftName() As String
            Get
                Return Name
            End Get
        End Property

        Public Overrides Function AllowNext() As Boolean
            m_log.Add(Name & ".AllowNext")
            Return Allow
        End Function

        Public Overrides Sub onGoNext()
            m_log.Add(Name & ".onGoNext")
        End Sub

        Public Overrides Sub EnterFromNext()
            m_log.Add(Name & ".EnterFromNext")
            ' The entry is logged before the hook runs. Entries caused by a move the hook triggers
            ' therefore come after this one.
            If OnEnterFromNext IsNot Nothing Then OnEnterFromNext()
        End Sub

        Public Overrides Sub EnterFromBack()
            m_log.Add(Name & ".EnterFromBack")
            If OnEnterFromBack IsNot Nothing Then OnEnterFromBack()
        End Sub
    End Class

    Private Class TestProcess
        Inherits CWizardProcess

        Public ReadOnly Pages As New List(Of TestPage)

        Public Sub New(ByVal log As List(Of String), ByVal ParamArray names() As String)
            ' The base constructor needs an owner object, a title and a picture. These tests read
            ' none of them.
            MyBase.New(New Object, "Test wizard", New Bitmap(48, 48))
            For Each n As String In names
                Dim p As New TestPage(n, log)
                Pages.Add(p)
                ' The second argument is False only for names starting with "hidden", as with the
                ' pass-through page in the second test.
                addStep(p, Not n.StartsWith("hidden"))
            Next
        End Sub
    End Class

    Private Shared Function Current(ByVal process As TestProcess) As String
        ' Single throws unless exactly one page is Visible. Every call therefore also checks that
        ' the wizard shows one page at a time.
        Return process.Pages.Single(Function(p) p.Visible).Name
    End Function

    <Fact>
    Public Sub Walks_forward_and_back_and_stops_where_AllowNext_says_no()
        Dim log As New List(Of String)
        Dim process As New TestProcess(log, "welcome", "file", "end")
        Using frm As New FRM_Wiz
            frm.setWizardProcess(process)
            frm.Show()
            Assert.Same(frm, process.WizForm)
            Assert.Equal("welcome", Current(process))

            frm.goNext()
            Assert.Equal("file", Current(process))

            ' With Allow False, goNext asks file.AllowNext and stays, and onGoNext is never
            ' logged.
            process.Pages(1).Allow = False
            frm.goNext()
            Assert.Equal("file", Current(process))

            process.Pages(1).Allow = True
            frm.goNext()
            Assert.Equal("end", Current(process))

            frm.goBack()
            Assert.Equal("file", Current(process))

            ' Moving forward from a page logs its AllowNext, then its onGoNext, then the next
            ' page's EnterFromNext. The refused attempt adds a lone file.AllowNext, and going back
            ' logs only file.EnterFromBack.
            Assert.Equal({"welcome.EnterFromNext",
                          "welcome.AllowNext", "welcome.onGoNext", "file.EnterFromNext",
                          "file.AllowNext",
                          "file.AllowNext", "file.onGoNext", "end.EnterFromNext",
                          "file.EnterFromBack"}, log.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub A_page_can_pass_itself_both_ways_like_the_confirmation_pages()
        Dim log As New List(Of String)
        Dim process As New TestProcess(log, "pn", "hidden_confirmation", "uom")
        ' The middle page passes itself both ways: entering from next calls goNext again, and
        ' entering from back calls MovePrevious(1). So goNext from pn lands on uom, and goBack
        ' from uom lands on pn.
        process.Pages(1).OnEnterFromNext = Sub() process.WizForm.goNext()
        process.Pages(1).OnEnterFromBack = Sub() process.MovePrevious(1)
        Using frm As New FRM_Wiz
            frm.setWizardProcess(process)
            frm.Show()

            frm.goNext()
            Assert.Equal("uom", Current(process))

            frm.goBack()
            Assert.Equal("pn", Current(process))
            ' The last entry shows that the hidden page's MovePrevious ends with pn entered from
            ' back.
            Assert.Equal("pn.EnterFromBack", log.Last())
        End Using
    End Sub

    <Fact>
    Public Sub Finish_runs_the_last_page_only_when_it_allows_it()
        Dim log As New List(Of String)
        Dim process As New TestProcess(log, "welcome", "end")
        Using frm As New FRM_Wiz
            frm.setWizardProcess(process)
            frm.Show()
            frm.goNext()
            ' Find searches all child controls. Indexing (0) throws if no button is named
            ' BTN_Finish.
            Dim finish As Button = CType(frm.Controls.Find("BTN_Finish", True)(0), Button)

            process.Pages(1).Allow = False
            finish.PerformClick()
            Assert.DoesNotContain("end.onGoNext", log)
            ' A refused finish skips onGoNext and leaves DialogResult at None, so the form stays
            ' open.
            Assert.Equal(DialogResult.None, frm.DialogResult)

            process.Pages(1).Allow = True
            finish.PerformClick()
            Assert.Equal("end.onGoNext", log.Last())
            Assert.Equal(DialogResult.OK, frm.DialogResult)
        End Using
    End Sub

End Class
