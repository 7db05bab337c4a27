' Stand-in for the maker's framework: the entry controls the program's designer files place
' (text box, label, check box, button, combo box, account-class box, date picker).
Imports System.Drawing.Drawing2D
Imports TELTANORSystem.ConstantsAndStructures

Namespace TELTANORSystem.GUI.Controls

    Public Class TELTANORTextBox
        Inherits TextBox

        Private _editable As Boolean = True
        Private _editableBackColor As Color

        Public Property AllowNegativeNumbers As Boolean
        Public Property AssociateLabel As Control
        Public Property AssociateLabelAutoSize As Boolean
        Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer
        Public Property AssociateLabelPosition As TELTANOREnumerations.TELTANORCaptionlabelPosition
        Public Property AssociateLabelText As String
        Public Property BackColorOnFocus As Color
        Public Property BackColorOnUnEditable As Color
        Public Property ChangeBackColorOnFocus As Boolean
        Public Property ContentSpec As TELTANOREnumerations.TELTANORTextSpec
        Public Property EnforceLowerCase As Boolean
        Public Property EnforceNormalCase As Boolean
        Public Property EnforceUpperCase As Boolean
        Public Property HasAssociateLabel As Boolean
        Public Property MoneyPrecision As Integer
        Public Property StripTabsAndNewlinesFromClipboardText As Boolean
        Public Property StripTabsFromClipboardText As Boolean

        ''' <summary>False makes the box read-only and shows BackColorOnUnEditable; True restores it.</summary>
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                If value = _editable Then Return
                _editable = value
                If value Then
                    BackColor = _editableBackColor
                Else
                    _editableBackColor = BackColor
                End If
                [ReadOnly] = Not value
                If Not value AndAlso Not BackColorOnUnEditable.IsEmpty Then BackColor = BackColorOnUnEditable
            End Set
        End Property
    End Class

    Public Class TELTANORLabel
        Inherits Label

        Public Property BorderColor As Color
        Public Property BorderDashStyle As DashStyle
        Public Property BorderWidth As Single
        Public Property OnFocusForeColor As Color
        Public Property WillDrawBorder As Boolean
    End Class

    Public Class TELTANORCheckBox
        Inherits CheckBox

        ''' <summary>False stops the user from changing the check mark.</summary>
        Public Property Editable As Boolean
            Get
                Return AutoCheck
            End Get
            Set(ByVal value As Boolean)
                AutoCheck = value
            End Set
        End Property
    End Class

    Public Class TELTANORCommandButton
        Inherits Button

        Public Property DisabledImage As Image
        Public Property DisabledImageFileName As String
        Public Property EnabledImage As Image
        Public Property EnabledImageFileName As String
        Public Property HighlightColor As Color
        Public Property HighlightOnMouseHover As Boolean
        Public Property HighlightPattern As DashStyle
        Public Property HighlightRectOffset As Integer
        Public Property HighlightWidth As Single
    End Class

    Public Class TELTANORComboBox
        Inherits ComboBox

        ''' <summary>A list entry that carries a tag string; it shows its text.</summary>
        Private NotInheritable Class TaggedItem
            Public ReadOnly Text As String
            Public ReadOnly Tag As String
            Public Sub New(ByVal text As String, ByVal tag As String)
                Me.Text = text
                Me.Tag = tag
            End Sub
            Public Overrides Function ToString() As String
                Return Text
            End Function
        End Class

        Private _editable As Boolean = True

        Public Property AssociateLabel As Control
        Public Property AssociateLabelAutoSize As Boolean
        Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer
        Public Property AssociateLabelPosition As TELTANOREnumerations.TELTANORCaptionlabelPosition
        Public Property AssociateLabelText As String
        Public Property BackColorOnUnEditable As Color
        Public Property GrowOnGotFocus As Boolean
        Public Property GrowToFit As TELTANOREnumerations.TELTANORControlGrowToFitSpecs
        Public Property HasAssociateLabel As Boolean
        Public Property IsMasterFile As Boolean

        ''' <summary>False keeps the user from changing the selection (the control is disabled).</summary>
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                _editable = value
                Enabled = value
            End Set
        End Property

        ''' <summary>Adds an entry with a tag (read back through ListItemTag) and returns its index.</summary>
        Public Function AddItem(ByVal text As String, ByVal tag As String) As Integer
            Return Items.Add(New TaggedItem(text, tag))
        End Function

        Public ReadOnly Property List(ByVal index As Integer) As String
            Get
                Return Items(index).ToString
            End Get
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        ''' <summary>The tag of entry index; "" for an untagged entry or an index outside the list (e.g. -1).</summary>
        Public Property ListItemTag(ByVal index As Integer) As String
            Get
                If index < 0 OrElse index >= Items.Count Then Return ""
                Dim item = TryCast(Items(index), TaggedItem)
                Return If(item Is Nothing, "", item.Tag)
            End Get
            Set(ByVal value As String)
                Items(index) = New TaggedItem(Items(index).ToString, value)
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Account-class entry: the account is a row of fixed-length fields shown with a delimiter after
    ''' each field but the last (e.g. "12-123-1234"). The layout comes from AcctTitle (one word per
    ''' field, its length the field's), from the first FormattedText that holds delimiters, or from SetLayout.
    ''' </summary>
    Public Class TELTANORAccountClass
        Inherits TELTANORComboBox

        Private Const MaxFields As Integer = 16
        Private ReadOnly _lens As New List(Of Integer)
        Private ReadOnly _delims(MaxFields - 1) As Char
        Private _title As String = ""

        Public Property AllowDropList As Boolean
        Public Property AllowLookUp As Boolean
        Public Property AllowPseudo As Boolean
        Public Property AllowQuestionMark As Boolean = True
        Public Property AllowQuestionMarksHistory As Boolean
        Public Property BackColorOnFocus As Color
        Public Property ChangeBackColorOnFocus As Boolean
        Public Property DataName As String
        Public Property FldPresetAllFields As String
        Public Property HeaderToolTip As String
        Public Property PromptChar As Char = "_"c
        Public Property SelLength As Integer
        Public Property SelStart As Integer
        ''' <summary>True while the box holds a pseudo code rather than an account; its text is then taken as typed.</summary>
        Public Property PseudoMode As Boolean

        Public Sub ToggleAccountMode()
            PseudoMode = Not PseudoMode
        End Sub

        ''' <summary>Field captions, one word per field; a non-blank title sets the field lengths.</summary>
        Public Property AcctTitle As String
            Get
                Return _title
            End Get
            Set(ByVal value As String)
                _title = If(value, "")
                If _title.Trim.Length > 0 Then LayoutFrom(_title, "-"c)
            End Set
        End Property

        ''' <summary>Number of fields in the layout (the designer's 0 leaves the layout as it is).</summary>
        Public Property FldCount As Byte
            Get
                Return CByte(_lens.Count)
            End Get
            Set(ByVal value As Byte)
            End Set
        End Property

        ''' <summary>The delimiter after field j (0..15); ChrW(0) after the last field.</summary>
        Public ReadOnly Property FldDelimiter(ByVal j As Integer) As Char
            Get
                Return _delims(j)
            End Get
        End Property

        ''' <summary>Defines the fields: their lengths, and the delimiter written between them.</summary>
        Public Sub SetLayout(ByVal fieldLengths() As Integer, ByVal delimiter As Char)
            Dim d(fieldLengths.Length - 1) As Char
            For j = 0 To d.Length - 2
                d(j) = delimiter
            Next
            SetLayout(fieldLengths, d)
        End Sub

        Private Sub SetLayout(ByVal fieldLengths As IList(Of Integer), ByVal delims As IList(Of Char))
            _lens.Clear()
            Array.Clear(_delims, 0, MaxFields)
            For j = 0 To Math.Min(fieldLengths.Count, MaxFields) - 1
                _lens.Add(fieldLengths(j))
                If j < fieldLengths.Count - 1 Then _delims(j) = delims(j)
            Next
        End Sub

        ' Each run of field characters is a field; the character after it is its delimiter
        ' (or delimiter, when that is not ChrW(0)).
        Private Sub LayoutFrom(ByVal template As String, ByVal delimiter As Char)
            Dim lens As New List(Of Integer), delims As New List(Of Char), run = 0
            For Each c In template
                If IsFieldChar(c) Then
                    run += 1
                ElseIf run > 0 Then
                    lens.Add(run)
                    delims.Add(If(delimiter = ChrW(0), c, delimiter))
                    run = 0
                End If
            Next
            If run > 0 Then lens.Add(run)
            If lens.Count > 0 Then SetLayout(lens, delims)
        End Sub

        Private Function IsFieldChar(ByVal c As Char) As Boolean
            Return Char.IsLetterOrDigit(c) OrElse c = "?"c OrElse c = PromptChar
        End Function

        ''' <summary>The account with its delimiters put in per the layout (unchanged when there is none).</summary>
        Public Function FormatAcct(ByVal raw As String) As String
            If _lens.Count = 0 Then Return If(raw, "")
            Dim s = New String(If(raw, "").Where(AddressOf IsFieldChar).ToArray)
            Dim sb As New System.Text.StringBuilder
            Dim pos = 0
            For j = 0 To _lens.Count - 1
                If pos >= s.Length Then Exit For
                If j > 0 AndAlso _delims(j - 1) <> ChrW(0) Then sb.Append(_delims(j - 1))
                sb.Append(s.Substring(pos, Math.Min(_lens(j), s.Length - pos)))
                pos += _lens(j)
            Next
            If pos < s.Length Then sb.Append(s.Substring(pos))
            Return sb.ToString
        End Function

        ''' <summary>The typed characters without delimiters (the text as typed in pseudo mode).</summary>
        Public Property ClipText As String
            Get
                If PseudoMode Then Return Text
                Return New String(Text.Where(AddressOf IsFieldChar).ToArray)
            End Get
            Set(ByVal value As String)
                Text = If(PseudoMode, value, FormatAcct(value))
            End Set
        End Property

        ''' <summary>The account with its delimiters (the text as typed in pseudo mode).</summary>
        Public Property FormattedText As String
            Get
                If PseudoMode Then Return Text
                Return FormatAcct(ClipText)
            End Get
            Set(ByVal value As String)
                If _lens.Count = 0 AndAlso value IsNot Nothing Then LayoutFrom(value, ChrW(0))
                Text = If(PseudoMode, value, FormatAcct(value))
            End Set
        End Property

        Protected Overrides Sub OnKeyPress(ByVal e As KeyPressEventArgs)
            If e.KeyChar = "?"c AndAlso Not AllowQuestionMark AndAlso Not PseudoMode Then e.Handled = True
            MyBase.OnKeyPress(e)
        End Sub

        ' What the user typed is shown in the account layout once the box is left.
        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            If Not PseudoMode AndAlso _lens.Count > 0 Then
                Dim shown = FormatAcct(Text)
                If shown <> Text Then Text = shown
            End If
            MyBase.OnLeave(e)
        End Sub
    End Class

    Public Class TELTANORDateTimePicker
        Inherits DateTimePicker

        Private _editable As Boolean = True
        Private _cleared As Boolean
        Private _shownFormat As DateTimePickerFormat
        Private _shownCustomFormat As String

        Public Property AssociateLabel As Control
        Public Property AssociateLabelAutoSize As Boolean
        Public Property AssociateLabelHighlightOnFocus As Boolean
        Public Property AssociateLabelPadding As Integer
        Public Property AssociateLabelPosition As TELTANOREnumerations.TELTANORCaptionlabelPosition
        Public Property AssociateLabelText As String
        Public Property BackColorOnUnEditable As Color
        Public Property DateOnError As TELTANOREnumerations.TELTANORDateOnErrorSpecs
        Public Property DateTimeFormat As TELTANOREnumerations.TELTANORDateTimeFormat
        Public Property HasAssociateLabel As Boolean
        Public Property Style As TELTANOREnumerations.TELTANORDatePickerStyle

        ''' <summary>False keeps the user from changing the date (the control is disabled).</summary>
        Public Property Editable As Boolean
            Get
                Return _editable
            End Get
            Set(ByVal value As Boolean)
                _editable = value
                Enabled = value
            End Set
        End Property

        ''' <summary>The date shown; MinDate while the date is cleared.</summary>
        Public Property DateOnScreen As Date
            Get
                Return If(_cleared, MinDate, Value)
            End Get
            Set(ByVal value As Date)
                ShowDate()
                Me.Value = value
            End Set
        End Property

        ''' <summary>Blanks the date until the user or the program picks one.</summary>
        Public Sub ClearDate()
            If _cleared Then Return
            _shownFormat = Format
            _shownCustomFormat = CustomFormat
            _cleared = True
            Format = DateTimePickerFormat.Custom
            CustomFormat = " "
        End Sub

        Private Sub ShowDate()
            If Not _cleared Then Return
            _cleared = False
            CustomFormat = _shownCustomFormat
            Format = _shownFormat
        End Sub

        Protected Overrides Sub OnValueChanged(ByVal e As EventArgs)
            ShowDate()
            MyBase.OnValueChanged(e)
        End Sub

        Protected Overrides Sub OnCloseUp(ByVal e As EventArgs)
            ShowDate()
            MyBase.OnCloseUp(e)
        End Sub
    End Class

    ''' <summary>
    ''' Mono lays out only the controls that show, so a hidden control keeps its size and place
    ''' while its parent is resized, and the parent's next ResumeLayout(False) (a tab page does one
    ''' when it is selected) takes those stale bounds for the control's anchor distances: shown
    ''' later, it runs under the controls beside it or out of its parent. The hidden controls of the
    ''' main form are therefore placed by their anchors on each layout of their parent, from the
    ''' distances Mono keeps for them, as .NET places hidden controls.
    ''' </summary>
    Friend Module HiddenControlLayout
        Private ReadOnly Shown As Reflection.FieldInfo = GetType(Control).GetField("is_visible", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Private ReadOnly DistanceRight As Reflection.FieldInfo = GetType(Control).GetField("dist_right", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Private ReadOnly DistanceBottom As Reflection.FieldInfo = GetType(Control).GetField("dist_bottom", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)

        ''' <summary>Keeps the hidden controls of the container, and of each container in it, placed.</summary>
        Sub Follow(ByVal container As Control)
            If Shown Is Nothing OrElse DistanceRight Is Nothing Then Return
            AddHandler container.Layout, AddressOf PlaceHiddenChildren
            For Each child As Control In container.Controls
                If child.HasChildren Then Follow(child)
            Next
        End Sub

        Private Sub PlaceHiddenChildren(ByVal sender As Object, ByVal e As LayoutEventArgs)
            Dim parent = DirectCast(sender, Control)
            Dim area = parent.DisplayRectangle
            For Each child As Control In parent.Controls
                If CBool(Shown.GetValue(child)) OrElse child.Dock <> DockStyle.None Then Continue For
                Dim b = child.Bounds
                If (child.Anchor And AnchorStyles.Right) <> 0 Then
                    Dim right = area.Right - CInt(DistanceRight.GetValue(child))
                    If (child.Anchor And AnchorStyles.Left) <> 0 Then b.Width = Math.Max(0, right - b.X) Else b.X = right - b.Width
                End If
                If (child.Anchor And AnchorStyles.Bottom) <> 0 Then
                    Dim bottom = area.Bottom - CInt(DistanceBottom.GetValue(child))
                    If (child.Anchor And AnchorStyles.Top) <> 0 Then b.Height = Math.Max(0, bottom - b.Y) Else b.Y = bottom - b.Height
                End If
                If b <> child.Bounds Then child.Bounds = b
            Next
        End Sub
    End Module

    ''' <summary>
    ''' When a tool strip's layout moves an item back from its overflow (a caption or the strip changed size),
    ''' Mono hands the item to the strip and then lays out the overflow at once, while the
    ''' overflow still lists the item: the item takes its old place in the overflow's list, at the
    ''' strip's left end, over the place the strip had just given it. After a layout that brought an
    ''' item back, the strip's layout engine therefore places the items once more, when no item
    ''' changes hands (a PerformLayout from within the layout would only be kept pending).
    ''' </summary>
    Friend Module ToolStripOverflowLayout
        ''' <summary>Keeps the items of the container's tool strips in their places.</summary>
        Sub Follow(ByVal container As Control)
            For Each strip As ToolStrip In container.Controls.OfType(Of ToolStrip)()
                Dim onOverflow As New List(Of ToolStripItem)
                AddHandler strip.LayoutCompleted, Sub()
                                                      Dim cameBack As Boolean = onOverflow.Any(Function(i) Not i.IsOnOverflow)
                                                      onOverflow = strip.Items.Cast(Of ToolStripItem).Where(Function(i) i.IsOnOverflow).ToList
                                                      If cameBack Then strip.LayoutEngine.Layout(strip, New LayoutEventArgs(strip, "Items"))
                                                  End Sub
            Next
        End Sub
    End Module

End Namespace
