' Shows a series of announcements one web page at a time in an embedded browser, with
' Previous/Next paging and a "don't show" check box for each page. The three parallel lists given
' to the constructor hold each announcement's ID, link and hide flag, all read at currIndex, which
' stays one less than the page number shown. Check box changes update the flag list in memory, and
' every flag is saved when the form closes, after which Populate is raised.
Imports Melralin.Solutions.globals
Imports Melralin.Solutions.swfunctions
Imports Melralin.Solutions.swdbhelper
Public Class AnnouncementsViewer
    Inherits Melralin.Solutions.swfrmStandard.swfrmStandard

    Private bLoadComplete As Boolean
    Private currIndex As Integer
    Private CurrPageCount As Integer
    Private MaxPageCount As Integer
    Private aAnnouncementIDs As New ArrayList
    Private aAnnouncementLinks As New ArrayList
    ''' <summary>
    ''' Holds "Y" to hide; any other value, including the empty string the check box writes, is
    ''' saved as null.
    ''' </summary>
    Private aAnnouncementHideFlag As New ArrayList
    Dim startupScreen As String
    Dim url As String

    Public Event Populate()


    Public Sub New(ByVal pAnnouncementIDs As ArrayList, ByVal pAnnouncmentLinks As ArrayList, ByVal pAnnouncementHideFlag As ArrayList)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        aAnnouncementIDs = pAnnouncementIDs
        aAnnouncementLinks = pAnnouncmentLinks
        aAnnouncementHideFlag = pAnnouncementHideFlag

        CurrPageCount = 1
        MaxPageCount = aAnnouncementIDs.Count

        ' Paging starts on page 1, so Previous is always disabled at first; with a single
        ' announcement Next is disabled too.
        If aAnnouncementIDs.Count = 1 Then
            btnNext.Enabled = False
            btnPrev.Enabled = False
        Else
            btnPrev.Enabled = False
        End If


    End Sub

    Public Overrides Function LoadComplete(ByVal bnew As Boolean) As Boolean
        Me.WindowState = FormWindowState.Maximized
        url = aAnnouncementLinks(currIndex)
        wB.Navigate(url)

        ' bLoadComplete is still False here, so a CheckedChanged fired by this line does not write
        ' back into the flag list.
        cbDontShow.Checked = (aAnnouncementHideFlag(currIndex) = "Y")

        lblPageCount.Text = CurrPageCount.ToString + " of " + MaxPageCount.ToString
        bLoadComplete = True
    End Function

    Private Sub AnnouncementsViewer_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim sSql As String = ""

        'write message log to database
        For irow As Integer = 0 To aAnnouncementIDs.Count - 1
            ' All updates go into one batch sent in a single call; for IDs 5 and 7 with flags "Y"
            ' and "" it reads "UPDATE announcements SET dont_show = 'Y' WHERE announcement_id = 5
            ' UPDATE announcements SET dont_show = null WHERE announcement_id = 7".
            sSql += " UPDATE announcements SET dont_show = " & If(aAnnouncementHideFlag(irow) = "Y", "'Y'", "null")
            sSql += " WHERE announcement_id = " & CLng(aAnnouncementIDs(irow)).ToString & " "
        Next

        If sSql <> "" Then
            dbhelper.ExecuteNonQuery(gDBconnection1, CommandType.Text, sSql)
        End If


        RaiseEvent Populate()

    End Sub


    Private Sub btnPrev_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrev.Click
        ' Along with the disabled button, this guard keeps currIndex from moving below 0.
        If CurrPageCount <= 1 Then
            CurrPageCount = 1
        Else

            LoadNextPage("Prev")


        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        If CurrPageCount >= MaxPageCount Then
            CurrPageCount = MaxPageCount
        Else

            LoadNextPage("Next")

        End If
    End Sub

    Private Sub cbDontShow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDontShow.CheckedChanged
        If bLoadComplete Then
            aAnnouncementHideFlag(currIndex) = If(cbDontShow.Checked, "Y", "")
        End If
    End Sub

    Private Sub LoadNextPage(ByVal Direction As String)

        If Direction = "Prev" Then
            currIndex = currIndex - 1
            CurrPageCount = CurrPageCount - 1
        Else
            currIndex = currIndex + 1
            CurrPageCount = CurrPageCount + 1
        End If
        url = aAnnouncementLinks(currIndex)
        wB.Navigate(url)

        ' Cleared so that setting Checked from the stored flag counts as a page load, not a user
        ' change that would overwrite the flag.
        bLoadComplete = False

        cbDontShow.Checked = (aAnnouncementHideFlag(currIndex) = "Y")

        lblPageCount.Text = CurrPageCount.ToString + " of " + MaxPageCount.ToString

        btnPrev.Enabled = If(CurrPageCount = 1, False, True)
        btnNext.Enabled = If(CurrPageCount = MaxPageCount, False, True)
        bLoadComplete = True

    End Sub

End Class
