' Stand-in for ComponentOne's C1SuperLabel: a plain Label.
Namespace C1.Win.C1SuperTooltip

    Public Class C1SuperLabel
        Inherits Label
    End Class

End Namespace
