' The dialogs and the plug-in's shared state allow one test at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
