' One test at a time: they share the registry, Mono's key store and the server stand-in.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
