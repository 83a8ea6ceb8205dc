Namespace Global.Melralin.Solutions.swfrmWfStandard

    ''' <summary>
    ''' Base of the full-screen workflow forms (waiting room, kiosk welcome).
    ''' </summary>
    Public Class swfrmWfStandard
        Inherits Global.Melralin.Solutions.swfrmBase.swfrmBase
    End Class

End Namespace
