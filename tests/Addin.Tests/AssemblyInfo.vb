' The add-in keeps its state in shared modules, so its tests run one at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
