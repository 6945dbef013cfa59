''' <summary>
''' LedgerForm's table of strings, hidden: the members hold no text.
''' </summary>
Friend Class Ⴌ
    Friend Shared ReadOnly ႤႥ, ႤႭ, ႤႰ, ႤႳ, ႥႳ, ႩႤ, ႩႩ, ႩႭ, ႩႰ, ႩႳ, ႪႩ, ႪႪ, ႪႭ, ႪႰ, ႪႹ, ႬႥ, ႬႰ, ႬႼ, ႭႥ, ႭႭ, ႭႳ, ႰႤ, ႰႥ, ႰႩ, ႰႭ, ႰႰ, ႰႳ, ႰႹ, ႳႤ, ႳႪ, ႳႭ, ႳႳ, ႷႩ, ႷႰ, ႷႳ As String

    Friend Class Ⴎ
        Friend Shared ReadOnly ႹႭ, ႷႰ As String
    End Class
End Class
