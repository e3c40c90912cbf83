' The tests share one UI thread and the program's global state, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
