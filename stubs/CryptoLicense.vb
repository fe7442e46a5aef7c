' Stand-in for the LogicNP.CryptoLicensing licence library: it takes the validation key and
' does nothing more. It has no member that reports a licence as valid.
Namespace LogicNP.CryptoLicensing

    Public Class CryptoLicense

        Public Sub New(validationKey As String)
        End Sub

    End Class

End Namespace
