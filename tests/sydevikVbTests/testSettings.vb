' The tests drive Windows Forms windows, which share one UI thread.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
