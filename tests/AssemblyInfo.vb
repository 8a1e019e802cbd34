' The forms read and write under "c:" in the current folder, which is one for the whole process.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
