Namespace C1.Win.C1Chart
End Namespace
