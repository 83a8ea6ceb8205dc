Imports System.IO

''' <summary>
''' Shows the four answers of ShowDemo and the combined picture it saves as combined.bmp.
''' </summary>
Public Class ShowDemoReport
    Inherits Form

    Private picCombined As New PictureBox

    Public Sub New(ByVal condition As String, ByVal enjoyingShow As String, ByVal location As String, ByVal showsAttended As String)
        Me.Text = "Show Demo Report"
        Me.ClientSize = New Size(520, 520)
        Me.Controls.Add(New Label With {.Location = New Point(12, 12), .Size = New Size(496, 80), _
            .Text = "Condition: " & condition & vbCrLf & "Enjoying the show: " & enjoyingShow & vbCrLf & _
                    "Location: " & location & vbCrLf & "Shows attended: " & showsAttended})
        picCombined.SetBounds(12, 100, 496, 408)
        picCombined.SizeMode = PictureBoxSizeMode.Zoom
        Me.Controls.Add(picCombined)
    End Sub

    ''' <summary>
    ''' ShowDemo saves the picture after creating this form, so it is read when shown. A copy is
    ''' kept so that the file stays free for the next save.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        If File.Exists("combined.bmp") Then
            Using img As Image = Image.FromFile("combined.bmp")
                picCombined.Image = New Bitmap(img)
            End Using
        End If
        MyBase.OnLoad(e)
    End Sub

End Class
