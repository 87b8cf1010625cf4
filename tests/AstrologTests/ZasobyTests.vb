Public Class ZasobyTests
    ' Each form's InitializeComponent reads its images and icons from WindowsApplication.<form>.resources
    ' (frmKalendarz an ImageList with two images, frmObiekty the text of chkUwzględnij) and the
    ' backgrounds from My.Resources; a missing .resources file or image list throws while the form is made.
    <Fact>
    Public Sub FormyWczytujaSwojeZasoby()
        skalaX = 1 : skalaY = 1 ' as odczytajSkale leaves them before any form is made
        Dim bledy As New List(Of String)
        For Each typ As Type In {GetType(FrmAspektyK), GetType(frm1), GetType(frmAstrolog), GetType(frmBarwy),
                                 GetType(frmDruk), GetType(frmEdytor), GetType(frmFormularz), GetType(frmKalendarz),
                                 GetType(frmLupa), GetType(frmMala), GetType(frmMiasta), GetType(frmMiastaDMR),
                                 GetType(frmMiastaMR), GetType(frmOProgramie),
                                 GetType(frmObiekty), GetType(frmSymbolAspekty), GetType(frmSymbolFigury),
                                 GetType(frmSymbolPlanety), GetType(frmWinieta), GetType(frmZacmienia), GetType(frmZakres)}
            Try
                CType(Activator.CreateInstance(typ), Form).Dispose()
            Catch ex As Reflection.TargetInvocationException
                bledy.Add(typ.Name & ": " & ex.InnerException.ToString())
            End Try
        Next
        Assert.Empty(bledy)
        Using obiekty As New frmObiekty()
            Assert.StartsWith("Uwzględnij", obiekty.chkUwzględnij.Text)
            Assert.NotNull(obiekty.BackgroundImage)
        End Using
    End Sub
End Class
