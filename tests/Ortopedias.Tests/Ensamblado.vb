' The program keeps its state in Module1's globals and one database file beside it: tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
