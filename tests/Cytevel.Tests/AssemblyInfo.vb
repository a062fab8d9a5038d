' FrmMain, Config and the rotation table are shared by the whole program, and WinForms is not
' thread-safe, so no two tests may run at the same time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>
