' The properties program keeps its settings and open dialogs in shared modules, so its tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
