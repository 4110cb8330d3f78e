' Mono's Windows Forms does not stand windows made on several threads at once.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
