' The tests share one database and the WinForms message loop: run them one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
