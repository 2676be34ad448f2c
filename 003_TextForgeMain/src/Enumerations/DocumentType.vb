' Distinguishes text documents from image documents; Text is value zero.
Namespace Enumerations

    Enum DocumentType

        Text
        Image

    End Enum

End Namespace
