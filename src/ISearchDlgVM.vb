' Contract for the search dialog; SearchDlgVM returns True when a word matches.
Imports System.Windows

Public Interface ISearchDlgVM
    Function SearchDlg() As Boolean
End Interface
