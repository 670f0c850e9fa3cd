''' <summary>
''' The wizard's own controls: plain subclasses of the Windows Forms controls they are named after.
''' </summary>
Public Class DratefenTabControl
    Inherits TabControl
End Class

Public Class DratefenTabPage
    Inherits TabPage
End Class

Public Class DratefenGroupBox
    Inherits GroupBox
End Class

Public Class DratefenTrackBar
    Inherits TrackBar
End Class
