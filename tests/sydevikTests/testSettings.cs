// The tests drive Windows Forms controls, which share one UI thread.
[assembly: Xunit.CollectionBehavior(DisableTestParallelization = true)]
