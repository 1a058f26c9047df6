' Stand-in for ComponentOne's C1.Win.C1Chart: two of the program's files import the namespace and use nothing in it.
Namespace C1.Win.C1Chart
End Namespace
