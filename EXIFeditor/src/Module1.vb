Module Module1
    ' The editor's open windows: the main window sets basicWindow when it loads; the info and About
    ' windows are kept while they are open.
    Public basicWindow As Form1
    Public InfoWindow As fullinfo
    Public AboutWindow As About
End Module
