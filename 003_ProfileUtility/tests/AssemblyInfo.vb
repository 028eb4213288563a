' The tests build forms and pump their message loop: run them one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
