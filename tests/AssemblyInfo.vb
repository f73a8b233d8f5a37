' The program's forms share one UI thread and its globals: tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
