;; MelroLia comm - sample
