Partial Module East
   Dim Aces As Integer                 'Global number of East's aces and kings and such
   Dim Kings As Integer
   Dim Queens As Integer
   Dim Twos As Integer
   Dim Threes As Integer

   Dim ControlCount As Integer         'Global count of aces and kings
   Dim R As Integer                    'A way to return values from subs


   ''' <summary>
   ''' Module-level fields keep their values between calls; every routine in East shares them.
   ''' </summary>
   Dim Winners As Integer
   Dim Losers As Integer


End Module
