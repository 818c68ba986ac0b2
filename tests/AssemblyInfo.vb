' The tests share one display, Application.OpenForms, My.Settings and the Mono registry: they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
