Option Explicit On

Partial Public Class FHorarioLorveLor2
    Inherits System.Windows.Forms.Form

    Private Sub BtnCerrar_Click(sender As Object, e As EventArgs) Handles BtnCerrar.Click
        Close()

    End Sub

    ''' <summary>
    ''' This method has no Handles clause. It runs only when it is attached to the Load event with
    ''' AddHandler.
    ''' </summary>
    Private Sub FHorarioUnidadCarga_Load(sender As Object, e As EventArgs)
        Try
            ' NoJodas stays True while the whole load sequence runs. It is set back to False only
            ' after every step has finished without an exception.
            NoJodas = True

            LBAnioLectivo.Text = CohorteIngreso
            ColorCarrera = Color.White
            ' These steps run in a fixed order. An exception in any step skips every step after it
            ' and goes straight to the Catch.
            TomaReferencias()
            TomaCeldas()
            ArmaCarreras()

            LimpiaMenuMaterias()
            ' The teacher menu is cleared first and then built.
            LimpiaMenuProfes()
            ArmaMenuProfes()
            LimpiaPromos()

            NoJodas = False

        Catch ex As Exception
            ' The exception is only shown and not rethrown, so the form stays open with whatever
            ' the earlier steps loaded.
            Menbox(ex.Message)
        End Try
    End Sub

End Class
