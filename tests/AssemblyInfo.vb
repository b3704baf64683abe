' The program's windows share the globals (gScheduler, gMdiMainTab, the connections...): tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
