' The job tests drive one program window at a time on the display.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
