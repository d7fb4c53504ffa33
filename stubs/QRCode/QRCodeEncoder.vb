' ThoughtWorks QRCodeEncoder stand-in (not the real ThoughtWorks.QRCode library): the members EINV calls,
' with the work handed to QRCoder. Version 0 means the smallest version that holds the text.
Namespace Global.ThoughtWorks.QRCode.Codec

    Public Class QRCodeEncoder
        Public Enum ENCODE_MODE
            ALPHA_NUMERIC
            NUMERIC
            [BYTE]
        End Enum

        Public Enum ERROR_CORRECTION
            L
            M
            Q
            H
        End Enum

        Public Property QRCodeEncodeMode As ENCODE_MODE = ENCODE_MODE.BYTE
        Public Property QRCodeScale As Integer = 4
        Public Property QRCodeVersion As Integer = 7
        Public Property QRCodeErrorCorrect As ERROR_CORRECTION = ERROR_CORRECTION.M

        Public Function Encode(content As String) As System.Drawing.Bitmap
            Dim ecc = [Enum].Parse(GetType(Global.QRCoder.QRCodeGenerator.ECCLevel), QRCodeErrorCorrect.ToString())
            Using gen As New Global.QRCoder.QRCodeGenerator, data = gen.CreateQrCode(content, ecc, requestedVersion:=If(QRCodeVersion = 0, -1, QRCodeVersion)), code As New Global.QRCoder.QRCode(data)
                Return code.GetGraphic(QRCodeScale)
            End Using
        End Function
    End Class

End Namespace
