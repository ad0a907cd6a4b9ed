' Stand-in for the third-party wizard control that Updater's frmUpdater uses, with only the
' members that it uses: the wizard shows one of its WizardPages at a time, with Back, Next,
' Cancel and Finish buttons along its foot.

Public Enum ButtonLayoutKind
    BackNextCancelFinish
End Enum

Public Class WizardEventArgs
    Inherits EventArgs

    ''' <summary>The index of the page that Next was pressed on.</summary>
    Public ReadOnly CurrentTabIndex As Integer
    ''' <summary>The wizard moves on only while the handlers leave this True.</summary>
    Public AllowPageChange As Boolean = True

    Public Sub New(ByVal CurrentTabIndex As Integer)
        Me.CurrentTabIndex = CurrentTabIndex
    End Sub
End Class

''' <summary>
''' A page of the wizard. Its header settings are only kept.
''' </summary>
Public Class WizardPage
    Inherits Panel

    Public Property Header As Boolean
    Public Property HeaderBackgroundColor As Color
    Public Property HeaderFont As Font
    Public Property HeaderImage As Image
    Public Property HeaderImageVisible As Boolean
    Public Property HeaderTitle As String
    Public Property PreviousPage As Integer
    Public Property SubTitle As String
    Public Property SubTitleFont As Font
End Class

Public Class AdvancedWizard
    Inherits Panel

    Public Event [Next](ByVal sender As Object, ByVal e As WizardEventArgs)
    Public Event Cancel As EventHandler
    Public Event Finish As EventHandler

    Public ReadOnly WizardPages As New List(Of WizardPage)
    Public Property ButtonLayout As ButtonLayoutKind
    Public Property CurrentPageIsFinishPage As Boolean
    Public Property FinishButton As Boolean
    Public Property FlatStyle As FlatStyle
    Public Property HelpButton As Boolean
    Public Property HelpButtonText As String
    Public Property ProcessKeys As Boolean

    Private ReadOnly ButtonBar As New FlowLayoutPanel
    Private WithEvents btnBack As New Button
    Private WithEvents btnNext As New Button
    Private WithEvents btnCancel As New Button
    Private WithEvents btnFinish As New Button
    Private PageIndex As Integer
    Private FinishEnabled As Boolean = True

    Public Sub New()
        ButtonBar.Dock = DockStyle.Bottom
        ButtonBar.Height = 40
        ButtonBar.FlowDirection = FlowDirection.RightToLeft
        ButtonBar.Padding = New Padding(4, 8, 4, 0)
        ButtonBar.Controls.AddRange(New Control() {btnFinish, btnCancel, btnNext, btnBack})
        Me.Controls.Add(ButtonBar)
    End Sub

    Public Property BackButtonText As String
        Get
            Return btnBack.Text
        End Get
        Set(ByVal Value As String)
            btnBack.Text = Value
        End Set
    End Property

    Public Property NextButtonText As String
        Get
            Return btnNext.Text
        End Get
        Set(ByVal Value As String)
            btnNext.Text = Value
        End Set
    End Property

    Public Property CancelButtonText As String
        Get
            Return btnCancel.Text
        End Get
        Set(ByVal Value As String)
            btnCancel.Text = Value
        End Set
    End Property

    Public Property FinishButtonText As String
        Get
            Return btnFinish.Text
        End Get
        Set(ByVal Value As String)
            btnFinish.Text = Value
        End Set
    End Property

    Public Property BackButtonEnabled As Boolean
        Get
            Return btnBack.Enabled
        End Get
        Set(ByVal Value As Boolean)
            btnBack.Enabled = Value
        End Set
    End Property

    Public Property NextButtonEnabled As Boolean
        Get
            Return btnNext.Enabled
        End Get
        Set(ByVal Value As Boolean)
            btnNext.Enabled = Value
        End Set
    End Property

    ''' <summary>Finish is usable only on the last page, and there only while this is True.</summary>
    Public Property FinishButtonEnabled As Boolean
        Get
            Return FinishEnabled
        End Get
        Set(ByVal Value As Boolean)
            FinishEnabled = Value
            btnFinish.Enabled = Value AndAlso PageIndex = WizardPages.Count - 1
        End Set
    End Property

    ''' <summary>
    ''' Pages start hidden; the first one shows when the wizard does, and the button bar stays
    ''' last in z-order so that it takes the foot before the pages fill the rest.
    ''' </summary>
    Protected Overrides Sub OnControlAdded(ByVal e As ControlEventArgs)
        MyBase.OnControlAdded(e)
        If TypeOf e.Control Is WizardPage Then e.Control.Visible = False
        ButtonBar.SendToBack()
    End Sub

    Protected Overrides Sub OnCreateControl()
        MyBase.OnCreateControl()
        ShowPage(PageIndex)
    End Sub

    Private Sub ShowPage(ByVal index As Integer)
        PageIndex = index
        For i As Integer = 0 To WizardPages.Count - 1
            WizardPages(i).Visible = (i = index)
        Next
        btnBack.Enabled = index > 0
        btnNext.Enabled = index < WizardPages.Count - 1
        FinishButtonEnabled = FinishEnabled
    End Sub

    Private Sub btnBack_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnBack.Click
        If PageIndex > 0 Then ShowPage(PageIndex - 1)
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnNext.Click
        Dim args As New WizardEventArgs(PageIndex)
        RaiseEvent [Next](Me, args)
        If args.AllowPageChange AndAlso PageIndex < WizardPages.Count - 1 Then ShowPage(PageIndex + 1)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        RaiseEvent Cancel(Me, EventArgs.Empty)
    End Sub

    Private Sub btnFinish_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnFinish.Click
        RaiseEvent Finish(Me, EventArgs.Empty)
    End Sub
End Class
