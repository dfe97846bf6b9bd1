
Namespace TelvaLin.Licenser
''' <summary>
''' The evaluation or expiry alert in Persian, right to left.
''' </summary>
Public Class frmTrialAlertFa
    Inherits frmTrialAlert

    Sub New()
        Text = "نسخه‌ی ارزیابی"
        btnClose.Text = "بستن"
        EvaluationText = "این نسخه‌ی ارزیابی تا {0} روز دیگر و {1} بار اجرای دیگر قابل استفاده است."
        ExpiredText = "دوره‌ی ارزیابی به پایان رسیده است. برای ادامه‌ی استفاده، لطفاً مجوز تهیه کنید."
        RightToLeft = System.Windows.Forms.RightToLeft.Yes
        RightToLeftLayout = True
    End Sub
End Class
End Namespace
