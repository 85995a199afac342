' Stand-in for the licence library ActiveLock3_6NET, which no registry serves: the entry point
' that hands out licence instances, and the event notifier the program holds WithEvents.
Public Class Globals
    Public Function NewInstance() As IActiveLock
        Return New ActiveLock()
    End Function
End Class

' The program raises and handles no licence events, so the notifier declares none.
Public Class ActiveLockEventNotifier
End Class
