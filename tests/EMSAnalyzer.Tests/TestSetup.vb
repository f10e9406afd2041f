Imports Xunit

' The program keeps its state in module-level globals and shared forms, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
