CREATE TABLE IF NOT EXISTS CancanConfigSetting (
  Cancan_PaymentURL VARCHAR(255),
  Cancan_API_Key VARCHAR(255)
);

CREATE TABLE IF NOT EXISTS CancanPaymentSetting (
  PayTypeID INT NOT NULL PRIMARY KEY,
  DisplayName VARCHAR(100),
  PaymentGateway VARCHAR(100),
  Currency VARCHAR(10)
);
