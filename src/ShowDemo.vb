' Collects a show survey on a form: radio button handlers record the condition and enjoyment
' answers in two public strings. The button click passes those strings, the combo box text and the
' shows-attended text to a ShowDemoReport, saves the ink picture as a bitmap, then shows the
' report modally.
#Region " Imported Namespaces "

Imports Leszynski.Ink.InkRecognizers
Imports melralin.solutions.inkcontrols
Imports Melralin.Solutions.swWindowControls
Imports System.Drawing.Imaging
Imports Microsoft.Ink
Imports Leszynski.Ink

#End Region
Public Class ShowDemo

    ''' <summary>
    ''' Stays Nothing until rbGreat, rbOk or rbLousy is checked, and unchecking a button does not
    ''' clear it.
    ''' </summary>
    Public sCondition As String
    Public sEnjoyingShow As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        ComboBox1.Items.Add("In State")
        ComboBox1.Items.Add("Out of State")
        ComboBox1.Items.Add("Out of country")
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim rp As ShowDemoReport = New ShowDemoReport(sCondition, sEnjoyingShow, ComboBox1.Text, txtShowsAttended.Text)

        Dim img As Image
        img = Me.InkPictureEx1.GenerateCombinedImage
        ' The relative path resolves against the current working directory, so each click
        ' overwrites the same file before the report opens.
        img.Save("combined.bmp", Imaging.ImageFormat.Bmp)
        img.Dispose()

        ' ShowDialog blocks until the report closes, and Dispose follows because a form shown
        ' modally is not disposed when it closes.
        rp.ShowDialog()
        rp.Dispose()
    End Sub

    Private Sub rbGreat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbGreat.CheckedChanged
        If rbGreat.Checked = True Then
            sCondition = "Great"
        End If
    End Sub

    Private Sub rbOk_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbOk.CheckedChanged
        If rbOk.Checked = True Then
            sCondition = "Ok"
        End If
    End Sub

    Private Sub rbLousy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbLousy.CheckedChanged
        If rbLousy.Checked = True Then
            sCondition = "Lousy"
        End If
    End Sub

    Private Sub rbYes_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbYes.CheckedChanged
        If rbYes.Checked = True Then
            sEnjoyingShow = "Yes"
        End If
    End Sub

    Private Sub rbNo_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbNo.CheckedChanged
        If rbNo.Checked = True Then
            sEnjoyingShow = "No"
        End If

    End Sub


End Class
