' Stand-in for the LogicNP.CryptoLicensing licence library: it holds the validation key and
' nothing more. It has no member that reports a licence as valid.
Namespace LogicNP.CryptoLicensing

    Public Class CryptoLicense

        Public ReadOnly Property ValidationKey As String

        Public Sub New(validationKey As String)
            Me.ValidationKey = validationKey
        End Sub

    End Class

End Namespace
