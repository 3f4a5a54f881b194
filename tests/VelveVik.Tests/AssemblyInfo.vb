Imports Xunit

' The tests drive WinForms windows and the Mono WinForms driver; one thread at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
