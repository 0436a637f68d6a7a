' The tests drive WinForms windows and one MCI device: one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
