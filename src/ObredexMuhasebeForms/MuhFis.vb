' Namespace imported by the cash voucher form; it holds nothing of its own.
Namespace MuhFis
End Namespace
