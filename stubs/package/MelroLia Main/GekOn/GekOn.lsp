;; GekOn - sample
