' Stand-in for the maker's framework: the enumerations the program and its designer files name.
Namespace TELTANORSystem.ConstantsAndStructures

    Public NotInheritable Class TELTANOREnumerations

        Private Sub New()
        End Sub

        Public Enum TELTANORStatusStripMode
            ShowStatusStrip
            HideStatusStrip
        End Enum

        Public Enum DATA_FORM_MODE
            ADDFormMode
            CHANGEFormMode
            INSPECTFormMode
            SEARCHFormMode
        End Enum

        Public Enum TELTANORCaptionlabelPosition
            None
            Above
            AboveLeft
            Left
            LeftCenter
            Right
            TELTANORTopLeft
            north
            northwest
            qpCapLabNone
        End Enum

        Public Enum TELTANORControlGrowToFitSpecs
            None
            NoGrow
            NoGrowToFit
        End Enum

        Public Enum TELTANORTextSpec
            None
            Any
            Generic
            MoneyFormatAndLength
            Normal
            NumbersOnly
            TELTANORMoney
            TELTANORTextMoney
            numeric
            qpText
            upperAlphaNumeric
        End Enum

        Public Enum TELTANORDateOnErrorSpecs
            allow
            DateOrAccountingWeekEnd
        End Enum

        Public Enum TELTANORDateTimeFormat
            MDY
            ccyymmdd
        End Enum

        Public Enum TELTANORDatePickerStyle
            DateOnly
            LeftRight
        End Enum

    End Class

End Namespace
