' The program's screens share one UI thread and one main window, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
