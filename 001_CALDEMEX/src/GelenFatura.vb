''' <summary>
''' Plain property classes, nested inside GelenFatura, that hold a page of invoice records.
''' GelenFaturalar is the root: a Page plus a list of Item. Each Item carries a Sender and a
''' Receiver, money totals that each pair a Double with a currency string, tax and withholding
''' breakdowns made of Subtotal lists, document-level allowances, Line entries with their own taxes,
''' a Status_mim status and a PricingExchangeRate. No type has a constructor or method, so every
''' nested object and list stays Nothing until something assigns it.
''' </summary>
Public Class GelenFatura
    Public Class Page
        ''' <summary>
        ''' Page's only member; as an Integer it reads 0 when nothing sets it.
        ''' </summary>
        Public Property limit As Integer
    End Class
    ''' <summary>
    ''' Sender and Receiver have identical members but are separate types, so neither can be
    ''' assigned where the other is expected, and a change to one field set must be copied to the
    ''' other by hand.
    ''' </summary>
    Public Class Sender
        Public Property name As String
        Public Property vkn_tckn As String
        Public Property city As String
        Public Property city_subdivision As String
        Public Property tax_office As String
        Public Property email As String
        Public Property branch_name As String
        Public Property branch_number As String
    End Class
    Public Class Receiver
        Public Property name As String
        Public Property vkn_tckn As String
        Public Property city As String
        Public Property city_subdivision As String
        Public Property tax_office As String
        Public Property email As String
        Public Property branch_name As String
        Public Property branch_number As String
    End Class
    Public Class Subtotal
        Public Property name As String
        Public Property code As String
        ''' <summary>
        ''' Nothing here computes amount from taxable and percent, so the three values can disagree
        ''' without any error.
        ''' </summary>
        Public Property percent As Double
        Public Property taxable As Double
        Public Property taxable_currency As String
        Public Property amount As Double
        Public Property amount_currency As String
    End Class
    ''' <summary>
    ''' Tax and TaxTotal have the same shape but are distinct types. Item and Line each hold one Tax
    ''' and a list of TaxTotal.
    ''' </summary>
    Public Class Tax
        Public Property amount As Double
        Public Property amount_currency As String
        Public Property subtotals As List(Of Subtotal)
    End Class
    Public Class TaxTotal
        Public Property amount As Double
        Public Property amount_currency As String
        Public Property subtotals As List(Of Subtotal)
    End Class
    Public Class AdditionalId
        Public Property id As String
        Public Property value As String
    End Class
    Public Class Allowance
        ''' <summary>
        ''' The same type stands for both allowances and charges; only is_charge tells them apart,
        ''' and it defaults to False.
        ''' </summary>
        Public Property is_charge As Boolean
        Public Property multiplier As Double
        Public Property amount As Double
        Public Property amount_currency As String
        Public Property base_amount As Double
        Public Property base_amount_currency As String
    End Class
    Public Class WithholdingTaxTotal
        Public Property amount As Double
        Public Property amount_currency As String
        Public Property subtotals As List(Of Subtotal)
    End Class
    Public Class Line
        Public Property id As String
        Public Property name As String
        Public Property description As String
        Public Property quantity As Double
        Public Property quantity_unit As String
        Public Property price As Double
        Public Property price_currency As String
        Public Property extension_amount As Double
        Public Property extension_amount_currency As String
        Public Property sellers_id As String
        Public Property additional_ids As List(Of AdditionalId)
        Public Property allowances As List(Of Allowance)
        Public Property tax As Tax
        Public Property tax_totals As List(Of TaxTotal)
        Public Property brand As String
        Public Property model As String
        Public Property buyers_id As String
        Public Property manufacturers_id As String
        Public Property withholding_tax_totals As List(Of WithholdingTaxTotal)
    End Class
    Public Class Progress
        ''' <summary>
        ''' The brackets are needed because Step is a Visual Basic keyword; they let the property
        ''' keep the name step.
        ''' </summary>
        Public Property [step] As Integer
        Public Property step_count As Integer
        Public Property percentage As Integer
    End Class
    Public Class Reply
        Public Property status_code As Integer
        Public Property status As String
        Public Property message As String
        ''' <summary>
        ''' Because detail is typed As Object, callers must cast it. Status_mim.detail, by contrast,
        ''' is a String.
        ''' </summary>
        Public Property detail As Object
    End Class
    Public Class Status_mim
        Public Property summary As String
        Public Property status_code As Integer
        Public Property status As String
        Public Property gib_status_code As Integer
        Public Property gib_status_message As String
        Public Property gib_status_summary_code As Integer
        Public Property gib_status_summary As String
        Public Property message As String
        Public Property detail As String
        Public Property progress As Progress
        Public Property reply As Reply
    End Class
    Public Class PricingExchangeRate
        Public Property source_currency As String
        Public Property target_currency As String
        Public Property rate As Double
    End Class
    Public Class Item
        Public Property uuid As String
        Public Property id As String
        Public Property profile_id As String
        Public Property type_code As String
        ''' <summary>
        ''' Issue date and time are kept as raw strings and are never parsed here, unlike
        ''' received_at, which is typed Date.
        ''' </summary>
        Public Property issue_date As String
        Public Property issue_time As String
        Public Property currency As String
        ''' <summary>
        ''' A single note and a notes list sit side by side; no code links or merges them.
        ''' </summary>
        Public Property note As String
        Public Property notes As List(Of String)
        Public Property sender As Sender
        Public Property receiver As Receiver
        Public Property line_extension As Double
        Public Property line_extension_currency As String
        Public Property tax_exclusive As Double
        Public Property tax_exclusive_currency As String
        Public Property tax_inclusive As Double
        Public Property tax_inclusive_currency As String
        Public Property allowance As Double
        Public Property allowance_currency As String
        Public Property charge As Double
        Public Property charge_currency As String
        Public Property payable As Double
        Public Property payable_currency As String
        Public Property tax As Tax
        Public Property tax_totals As List(Of TaxTotal)
        Public Property sender_alias As String
        Public Property receiver_alias As String
        ''' <summary>
        ''' When never assigned, received_at holds Date's minimum value rather than Nothing, so an
        ''' unset value has to be detected by comparing against that minimum.
        ''' </summary>
        Public Property received_at As Date
        Public Property is_archived As Boolean
        Public Property incoming As Boolean
        Public Property short_id As String
        Public Property lines As List(Of Line)
        ''' <summary>
        ''' The name status refers to the Status_mim type, which nests Progress and Reply; both stay
        ''' Nothing unless assigned.
        ''' </summary>
        Public Property status As Status_mim
        Public Property allowances As List(Of Allowance)
        Public Property withholding_tax_totals As List(Of WithholdingTaxTotal)
        Public Property pricing_exchange_rate As PricingExchangeRate
    End Class
    ''' <summary>
    ''' The root container for a result page. Its items list is Nothing, not empty, until assigned,
    ''' so callers should check it before looping.
    ''' </summary>
    Public Class GelenFaturalar
        Public Property page As Page
        Public Property items As List(Of Item)
    End Class
End Class
