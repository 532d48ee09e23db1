;; WarAn - sample
