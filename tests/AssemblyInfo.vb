' The runs share the program's default folder (the SQL script, the repair script) and the
' stand-in's setting, so the tests run one after the other.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
