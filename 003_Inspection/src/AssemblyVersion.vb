' The add-in's version: ExtCADDocument takes a new document's version from this assembly (its
' debug log names the 2026 add-in), and the task pane offers "Reorder by view" from 2023 on.
<Assembly: System.Reflection.AssemblyVersion("2026.0.0.0")>
