' All tests share the program's windows and settings, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
