' The program keeps its settings in fixed folders and its windows on one thread: tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
