Namespace ViewModel

    ''' <summary>The on-screen tutorial: whether it shows at the start (Preparer.hasTutorials) and its links.</summary>
    Public Class TutorialOnScreenVm
        Inherits BaseVm

        Public Function CheckTutorial() As Boolean
            ' Only the lowest-Id Preparer row is read. Accepted texts are exactly "True", "1" and
            ' "TRUE"; a missing row or any other text, such as "true", gives False.
            Dim value = GetValue("SELECT hasTutorials FROM Preparer ORDER BY Id LIMIT 1;")
            Return value IsNot Nothing AndAlso {"True", "1", "TRUE"}.Contains(Convert.ToString(value))
        End Function

        ''' <summary>"1" shows the tutorial at the next start, "0" does not.</summary>
        Public Sub UpdateDisplayTutorial(show As String)
            ' Any argument other than "1" stores False. The update has no WHERE clause, so every
            ' Preparer row changes, while CheckTutorial reads only the first.
            UpdateDetails("UPDATE Preparer SET hasTutorials = @show;", Params("@show", show = "1"))
        End Sub

        Public ReadOnly Property TutorialHeader As String = " - On-Screen Instructions"
        ''' <summary>
        ''' These links are built once, when the instance is created, from the SupportSite setting.
        ''' </summary>
        Public ReadOnly Property RegisterSite As String = Setting("SupportSite") & "/register"
        Public ReadOnly Property SupportSite As String = Setting("SupportSite")
        Public ReadOnly Property HowToUseAca As String = Setting("SupportSite") & "/how-to-use-aca"
        Public ReadOnly Property HowToUseSoftware As String = Setting("SupportSite") & "/how-to-use"
        Public ReadOnly Property CreateEmployee As String = Setting("SupportSite") & "/create-employee"
        Public ReadOnly Property CreateRecipient As String = Setting("SupportSite") & "/create-recipient"

    End Class

End Namespace
