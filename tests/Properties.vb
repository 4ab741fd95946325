' Die Module halten globalen Zustand: die Tests laufen nacheinander.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
