' Contract for syncing ribbon state, implemented by RibbonStatusService.
Imports System.Windows

Public Interface IRibbonStatusService
    Function RibbonStatus() As Boolean

End Interface
