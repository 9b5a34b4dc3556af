' The add-in and the engine keep their state in module fields and in the settings store, so
' the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
