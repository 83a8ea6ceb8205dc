Imports System.IO
Imports melralin.solutions.globals

Public Class PendingPatientImages

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Me.Populate()
    End Sub

    Public Sub Populate()

        ' Without a pending-images folder, the grid keeps only its header row.
        If System.IO.Directory.Exists(swGlobals.gImagesPendingPath) Then

            Dim idt, fn As String
            Dim records As String()

            Dim imageRow As C1.Win.C1FlexGrid.Row
            Dim lIdt As New ArrayList()

            records = System.IO.Directory.GetFiles(swGlobals.gImagesPendingPath)

            For Each fullfilename As String In records


                'unique identifier
                idt = System.IO.Path.GetFileNameWithoutExtension(fullfilename).ToLower()


                ' Ids are lower-cased base names, so files differing only in extension or case are
                ' listed once. Names containing "narrative" are never listed as images.
                If Not lIdt.Contains(idt) And Not idt.Contains("narrative") Then


                    imageRow = Me.fgPatientImages.Rows.Add

                    imageRow.Item("image_filename") = System.IO.Path.GetFileName(fullfilename)
                    imageRow.Item("image_fullpath") = fullfilename

                    'now find the narrative
                    For Each fullnarrativefilename As String In records

                        fn = System.IO.Path.GetFileNameWithoutExtension(fullnarrativefilename).ToLower()
                        ' A narrative pairs with the image whose name is its own without "narrative"
                        ' and the separator, e.g. image "smith01" pairs with "smith01_narrative" and
                        ' not "smith010_narrative". If several narratives match, the last one found
                        ' is kept.
                        If fn.Contains("narrative") And fn.Replace("narrative", "").Trim("_"c, "-"c, " "c) = idt Then

                            imageRow.Item("linked_narrative") = System.IO.Path.GetFileName(fullnarrativefilename)
                            imageRow.Item("narrative_fullpath") = fullnarrativefilename

                        End If

                    Next

                    lIdt.Add(idt)

                End If

            Next

        End If

    End Sub

    Private Sub fgPatientImages_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fgPatientImages.Click

        ' Row 0 is the header row.
        If fgPatientImages.Row > 0 Then

            If fgPatientImages.Item(fgPatientImages.Row, "image_fullpath") <> "" Then
                System.Diagnostics.Process.Start(fgPatientImages.Item(fgPatientImages.Row, "image_fullpath"))
            End If

            If fgPatientImages.Item(fgPatientImages.Row, "narrative_fullpath") <> "" Then
                System.Diagnostics.Process.Start(fgPatientImages.Item(fgPatientImages.Row, "narrative_fullpath"))
            End If

        End If

    End Sub

End Class
