' The program keeps its state in module globals, so the tests run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
