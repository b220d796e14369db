' Stand-in for BSE.Windows.Forms (captioned panel and splitter): plain WinForms Panel and Splitter.
Namespace BSE.Windows.Forms
    Public Class Panel
        Inherits Global.System.Windows.Forms.Panel
    End Class

    Public Class Splitter
        Inherits Global.System.Windows.Forms.Splitter
    End Class
End Namespace
