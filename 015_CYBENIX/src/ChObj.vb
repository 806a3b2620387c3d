Namespace CYBENIX
''' <summary>A saved chart being restored: its window and the settings read from its file (loadChFromSetting).</summary>
Public Class ChObj
    Public frmc As Charting.frmMainChartWpf
    Public ht As Hashtable
End Class
End Namespace
