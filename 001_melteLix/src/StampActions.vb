''' <summary>
''' What the stamp button of dormevanRichTextBoxEdit writes at the caret.
''' </summary>
Public Enum StampActions
    ''' <summary>"Editado por user (date)".</summary>
    EditedBy
    ''' <summary>"user - date".</summary>
    UserNameAndDate
End Enum
