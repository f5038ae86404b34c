Public Class Calculator

    'Value shown in the display when the user clicks OK
    Friend AcceptedVal As Decimal

End Class
