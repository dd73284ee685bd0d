' Empty until their issues bring them in.
Public Class ScheduleThread : End Class
