Imports System.IO
Imports Xunit

' The program keeps its state in module-level globals and shared forms, so the tests run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The program opens its databases and workbooks beside its exe; under the test host that is the
' host's folder, so each test class first puts fresh copies of the shipped files there.
Public Module ProgramFolder
    Public Sub PlaceShippedFiles()
        For Each sName As String In {"Settings.mdb", "Vehicle Information.mdb", "Calibration.mdb", "Faults.xls", "EMS Macro.xla"}
            File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, sName), Path.Combine(System.Windows.Forms.Application.StartupPath, sName), True)
        Next
    End Sub
End Module
