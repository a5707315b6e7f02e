' One program, one UI thread: the tests run one after another.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
