' The forms and the SQL Server stand-in's folder are shared by the whole process: one test at a time.
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
