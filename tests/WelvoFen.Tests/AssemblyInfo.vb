' The program's song and forms are shared by every test, so tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
