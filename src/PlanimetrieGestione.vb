Public Class PlanimetrieGestione

End Class
