' Stands in for Janus.Windows.UI.InheritableBoolean (Janus UI controls): a Boolean that may
' also take its value from the owner.
Namespace Janus.Windows.UI

    Public Enum InheritableBoolean
        [Default] = 0
        [True] = 1
        [False] = 2
    End Enum

End Namespace
