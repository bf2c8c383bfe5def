' Stand-in: placeholder, filled by the ADODB work.
